''' <summary>
''' Pulls strings and lists out of XML layout nodes and out of marker-separated strings, and tests
''' whether a point lies near any item of a list. The first ReduceProject walks two sections of a
''' layout document. For each item it builds a MethodProvider whose extraValue string array is
''' filled from up to two child nodes, and appends it to the caller's order or incoming list. The
''' node accessors follow chains of child lookups, often with fallback names, and return the string
''' MenuLayout.ReduceProject gives for the node found, or "" when a link is missing. Every member
''' after the first shares one gate: if ContextDictionary.fo is false, ClientFactory.ReduceProject
''' is called once and the flag is read again; if it is still false, a dialog is shown through
''' ConfigDesigner with a new ViewCollection and a fixed fallback is returned.
''' </summary>
Friend Module StoreLayout
#Region "MarkupCollection"
    ''' <summary>
    ''' Fills two caller lists from one document: items from a first section go into order and items
    ''' from a second section into incoming, in the order the node list yields them. Each item
    ''' becomes one MethodProvider whose extraValue holds a new string array. An item without its
    ''' first child adds nothing, while a missing second child only leaves its slot Nothing. When
    ''' the gate fails, or the root lookup gives Nothing, neither list is touched.
    ''' </summary>
    Public Sub ReduceProject( _
        ByRef order As List(Of MethodProvider), _
        ByRef incoming As List(Of MethodProvider), _
        ByVal xmlLayout As System.Xml.XmlDocument)

        ' This gate acts on ClientFactory's return value directly, unlike the other members, which
        ' test ContextDictionary.fo after an optional call.
        If ClientFactory.ReduceProject() Then
            ' Every later lookup starts from this node, so a Nothing here ends the method with
            ' both lists unchanged.
            Dim xmlRoot As System.Xml.XmlNode = _
                MemorySet.ReduceProject(xmlLayout, _
                    DiskCollection.zs(DriveQueue.ReduceProject(46752), DriveQueue.ReduceProject(46756) <> 0))
            If xmlRoot IsNot Nothing Then
                ' A missing first section only skips the first loop, because the second section's
                ' lookup further down runs whether or not this one was found.
                Dim xmlLayouts As System.Xml.XmlNode = _
                    MemorySet.ReduceProject(xmlRoot, _
                        DiskCollection.zs(DriveQueue.ReduceProject(46760), DriveQueue.ReduceProject(46764) <> 0))
                ' One list variable serves both sections and is reassigned right before each loop,
                ' so no items from the first section leak into the second.
                Dim xmlLayoutList As System.Xml.XmlNodeList
                If xmlLayouts IsNot Nothing Then
                    xmlLayoutList = _
                        DriveTable.ReduceProject( _
                            xmlLayouts, _
                            DiskCollection.zs(DriveQueue.ReduceProject(46768), DriveQueue.ReduceProject(46772) <> 0))
                    ' Items are handled one by one, and nothing carries over between passes except
                    ' the growing order list.
                    For Each xmlLayoutNode As System.Xml.XmlNode In xmlLayoutList
                        Dim xmlToolBarNode As System.Xml.XmlNode = _
                            MemorySet.ReduceProject(xmlLayoutNode, _
                                DiskCollection.zs(DriveQueue.ReduceProject(46776), DriveQueue.ReduceProject(46780) <> 0))
                        ' The first child is required: without it the item yields no
                        ' MethodProvider at all, and the optional second child is not examined.
                        If xmlToolBarNode IsNot Nothing Then
                            Dim objMacroElement As New MethodProvider
                            ' VB array declarations give the upper bound, so subtracting one makes
                            ' the length equal the DriveQueue value: a value of n gives slots 0 to
                            ' n-1, all starting as Nothing.
                            Dim strToolbarInfo(DriveQueue.ReduceProject(46784) - 1) As String
                            ' extraValue and strToolbarInfo refer to the same array, so the writes
                            ' below through extraValue fill this array.
                            objMacroElement.extraValue = strToolbarInfo
                            ' Both slot indices come from DriveQueue and must lie inside the array
                            ' just sized, or the write throws IndexOutOfRangeException.
                            objMacroElement.extraValue(DriveQueue.ReduceProject(46796)) = _
                                MenuLayout.ReduceProject(xmlToolBarNode)
                            ' The second lookup starts again from the item node, not from the
                            ' first child, so the two children are siblings under the item.
                            xmlToolBarNode = _
                                MemorySet.ReduceProject(xmlLayoutNode, _
                                    DiskCollection.zs(DriveQueue.ReduceProject(46804), DriveQueue.ReduceProject(46808) <> 0))
                            ' When the second child is missing, its slot keeps the String default,
                            ' Nothing, and consumers of extraValue must allow for that.
                            If xmlToolBarNode IsNot Nothing Then
                                objMacroElement.extraValue(DriveQueue.ReduceProject(46820)) = _
                                    MenuLayout.ReduceProject(xmlToolBarNode)
                            End If
                            ' The element is added only after both slots are written, so it holds
                            ' both values by the time it reaches order.
                            BuilderManager.ReduceProject(order, objMacroElement)
                        End If
                    Next
                End If

                ' The second section repeats the first section's pattern with its own set of
                ' DriveQueue constants, so its names, array length and slot indices may differ
                ' from the first section's.
                xmlLayouts = _
                    MemorySet.ReduceProject(xmlRoot, _
                        DiskCollection.zs(DriveQueue.ReduceProject(46828), DriveQueue.ReduceProject(46832) <> 0))
                If xmlLayouts IsNot Nothing Then
                    xmlLayoutList = _
                        DriveTable.ReduceProject( _
                            xmlLayouts, _
                            DiskCollection.zs(DriveQueue.ReduceProject(46836), DriveQueue.ReduceProject(46840) <> 0))
                    ' Each item here feeds incoming; the same rules apply as above: the first
                    ' child is required and the second is optional.
                    For Each xmlLayoutNode As System.Xml.XmlNode In xmlLayoutList
                        Dim xmlToolBarNode As System.Xml.XmlNode = _
                            MemorySet.ReduceProject(xmlLayoutNode, _
                                DiskCollection.zs(DriveQueue.ReduceProject(46844), DriveQueue.ReduceProject(46848) <> 0))
                        If xmlToolBarNode IsNot Nothing Then
                            Dim objIncomingElement As New MethodProvider
                            ' The array length again comes from DriveQueue with the same minus-one
                            ' rule, but it is sized independently of the first section's array.
                            Dim strIncomingInfo(DriveQueue.ReduceProject(46852) - 1) As String
                            objIncomingElement.extraValue = strIncomingInfo
                            objIncomingElement.extraValue(DriveQueue.ReduceProject(46864)) = _
                                MenuLayout.ReduceProject(xmlToolBarNode)
                            ' This is again a sibling lookup under the item node; when it gives
                            ' Nothing, the slot stays Nothing.
                            xmlToolBarNode = _
                                MemorySet.ReduceProject(xmlLayoutNode, _
                                    DiskCollection.zs(DriveQueue.ReduceProject(46872), DriveQueue.ReduceProject(46876) <> 0))
                            If xmlToolBarNode IsNot Nothing Then
                                objIncomingElement.extraValue(DriveQueue.ReduceProject(46888)) = _
                                    MenuLayout.ReduceProject(xmlToolBarNode)
                            End If
                            ' As in the first loop, the element is added only after its slots are
                            ' filled.
                            BuilderManager.ReduceProject(incoming, objIncomingElement)
                        End If
                    Next
                End If
            End If
        Else
            ' On a failed gate the dialog's result is not used, and the method returns with both
            ' lists untouched.
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
        End If
    End Sub

    ''' <summary>
    ''' Counts the positions in the input where a piece matches the marker from
    ''' OutlineProvider.ReduceProject(8399). If the count stays at or below a DriveQueue threshold,
    ''' the input comes back unchanged. Otherwise a second scan starts at intPos, and at the first
    ''' position whose piece matches the marker it returns the XmlFileSite.ReduceProject cut of the
    ''' input at that position less an offset. When no position matches, it returns "".
    ''' </summary>
    Public Function ReduceProject( _
        ByVal strMultiLayoutInfo As String) As String
        ' ClientFactory's result is discarded: the flag is read again in the next test, so only
        ' its value after this call decides which branch runs.
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            ' The counter starts at a DriveQueue value rather than a literal zero, and the
            ' threshold test below is measured against that same scale.
            Dim lngCountMacroLayoutInfo As Integer = DriveQueue.ReduceProject(46896)
            Dim lngLen As Integer
            ' intPos bounds both scans: it ends the counting loop, after an offset, and starts the
            ' search loop.
            Dim intPos As Integer = PackageAttribute.ReduceProject(strMultiLayoutInfo)
            ' The start, end and step all come from DriveQueue. If the end lies beyond the start
            ' in the direction opposite the step, the body never runs and the count keeps its
            ' starting value, which then drives the early return.
            For lngLen = DriveQueue.ReduceProject(46900) To intPos - DriveQueue.ReduceProject(46904) _
                Step DriveQueue.ReduceProject(46920)
                ' The piece at lngLen goes through ImageProvider and NetworkStack before
                ' DeviceLoader compares it with the marker. The Boolean third argument is a
                ' DriveQueue integer tested against zero, and the comparison counts only when it
                ' equals one specific DriveQueue value.
                If DeviceLoader.ReduceProject( _
                    NetworkStack.ReduceProject( _
                    ImageProvider.ReduceProject( _
                    strMultiLayoutInfo, _
                    lngLen)), _
                    OutlineProvider.ReduceProject(8399), _
                    DriveQueue.ReduceProject(46908) <> 0) = DriveQueue.ReduceProject(46912) Then
                    lngCountMacroLayoutInfo += DriveQueue.ReduceProject(46916)
                End If
            Next

            Dim strMacroName As String
            ' Inputs with too few matches return unchanged here, so the search loop below runs
            ' only when the count exceeds this threshold.
            If lngCountMacroLayoutInfo <= DriveQueue.ReduceProject(46924) Then
                Return strMultiLayoutInfo
            End If

            ' The first match met while walking from intPos returns at once, so only the match
            ' nearest intPos in the step's direction decides the cut.
            For lngLen = intPos To DriveQueue.ReduceProject(46948) Step DriveQueue.ReduceProject(46944)

                ' The piece read has a fixed length from DriveQueue, starting at lngLen.
                strMacroName = _
                    PcitureStream.ReduceProject( _
                    strMultiLayoutInfo, _
                    lngLen, _
                    DriveQueue.ReduceProject(46928))

                If DeviceLoader.ReduceProject( _
                    strMacroName, _
                    OutlineProvider.ReduceProject(8399), _
                    DriveQueue.ReduceProject(46932) <> 0) = DriveQueue.ReduceProject(46936) Then
                    ' The cut position is the match position less a DriveQueue offset, so the
                    ' matched marker's position is shifted before the cut is made.
                    Return _
                        XmlFileSite.ReduceProject( _
                        strMultiLayoutInfo, _
                        lngLen - DriveQueue.ReduceProject(46940))
                End If

            Next

            ' No match gives "", not the input, so callers see a different result from the
            ' below-threshold case even when the count was high.
            Return ""
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            ' The fallback string on a failed gate comes from DiskCollection.zs with DriveQueue
            ' arguments.
            Return DiskCollection.zs(DriveQueue.ReduceProject(46952), DriveQueue.ReduceProject(46956) <> 0)
        End If

    End Function

    ''' <summary>
    ''' Splits strMultiLayoutInfo on the marker and rebuilds a shorter string from its trailing
    ''' pieces. The input is returned unchanged when TextFileInfo.ReduceProject(strLayoutName) is
    ''' true, or when anything in the split or indexing throws. The path through DeviceLoader's
    ''' comparison with "" that does not lead to the split returns strPath1.
    ''' </summary>
    Public Function ReduceProject( _
        ByVal strMultiLayoutInfo As String, _
        ByVal strLayoutName As String) As String
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            ' strPath1 is never reassigned, so the branch that returns it always yields "".
            Dim strPath1 As String = ""

            ' DeviceLoader compares the input with "", and only the result that differs from the
            ' DriveQueue value leads on to the split.
            If DeviceLoader.ReduceProject(strMultiLayoutInfo, "", DriveQueue.ReduceProject(46960) <> 0) <> _
                DriveQueue.ReduceProject(46964) Then
                If TextFileInfo.ReduceProject( _
                    strLayoutName) Then
                    Return strMultiLayoutInfo
                Else
                    Try
                        ' The marker passes through TextFileSettings before the split, and the
                        ' split options are a DriveQueue integer cast to StringSplitOptions, so
                        ' whether empty pieces are kept depends on that value.
                        Dim strPathTable As String() = _
                            ToolbarOptions.ReduceProject( _
                            strMultiLayoutInfo, _
                            TextFileSettings.ReduceProject(OutlineProvider.ReduceProject(8399)), _
                            CType(DriveQueue.ReduceProject(46968), StringSplitOptions))

                        ' The piece count picks the result form: two specific counts rebuild two
                        ' trailing pieces, and any other count keeps one.
                        Dim lngCount As Integer = strPathTable.Length
                        If lngCount = DriveQueue.ReduceProject(46972) Or _
                            lngCount = DriveQueue.ReduceProject(46976) Then
                            ' Both indices count back from the end of the array, so they select
                            ' trailing pieces whatever the total count. AssemblySet receives the
                            ' marker before each of the two pieces.
                            Return _
                                AssemblySet.ReduceProject( _
                                OutlineProvider.ReduceProject(8399), _
                                strPathTable(lngCount - DriveQueue.ReduceProject(46980)), _
                                OutlineProvider.ReduceProject(8399), _
                                strPathTable(lngCount - DriveQueue.ReduceProject(46984)))
                        End If
                        ' With too few pieces, this index goes negative. The
                        ' IndexOutOfRangeException that follows is caught below, so such inputs
                        ' come back unchanged.
                        Return _
                            TreeNodeList.ReduceProject( _
                            OutlineProvider.ReduceProject(8399), _
                            strPathTable(lngCount - DriveQueue.ReduceProject(46988)))
                    Catch excError As Exception
                        ' Any exception in the block, including one from the split helper, falls
                        ' back to the original input rather than "".
                        Return strMultiLayoutInfo
                    End Try
                End If
            Else
                Return strPath1
            End If
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(46992), DriveQueue.ReduceProject(46996) <> 0)
        End If

    End Function

#End Region

#Region "SerializeReporting"
    ''' <summary>
    ''' Builds a name for a layout node in two stages. The first stage starts from one child's
    ''' value. If the node's own StreamSerializer result matches a fixed name, the node two
    ''' TextFileCollection steps away supplies a further value, and the two are joined either
    ''' directly or with the marker between. The second stage runs only when the first leaves
    ''' strMacroName in a given relation to "". It rereads two other children and picks one of four
    ''' ways to form the name.
    ''' </summary>
    Public Function ReduceProject( _
        ByVal xmlMacroLayoutInfo As System.Xml.XmlNode) As String

        ' A Nothing input returns "" before the gate, so it never triggers the dialog.
        If xmlMacroLayoutInfo Is Nothing Then Return ""
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim strMacroName As String = ""
            Dim strLibraryName As String

            ' If this child is missing, strMacroName keeps its "" start and the tests below work
            ' from that.
            Dim xmlMacroNode As System.Xml.XmlNode = _
                MemorySet.ReduceProject(xmlMacroLayoutInfo, _
                DiskCollection.zs(DriveQueue.ReduceProject(47000), DriveQueue.ReduceProject(47004) <> 0))
            If xmlMacroNode IsNot Nothing Then
                strMacroName = MenuLayout.ReduceProject(xmlMacroNode)
            End If

            ' This test is on the node itself, through StreamSerializer, not on any child.
            If DeviceLoader.ReduceProject( _
                StreamSerializer.ReduceProject(xmlMacroLayoutInfo), _
                DiskCollection.zs(DriveQueue.ReduceProject(47008), DriveQueue.ReduceProject(47012) <> 0), _
                DriveQueue.ReduceProject(47016) <> 0) = DriveQueue.ReduceProject(47020) Then
                ' TextFileCollection is applied twice in a row, and only the final result is
                ' checked for Nothing before use.
                xmlMacroNode = _
                    TextFileCollection.ReduceProject(TextFileCollection.ReduceProject(xmlMacroLayoutInfo))
                If xmlMacroNode IsNot Nothing Then
                    xmlMacroNode = _
                        MemorySet.ReduceProject(xmlMacroNode, _
                        DiskCollection.zs(DriveQueue.ReduceProject(47024), DriveQueue.ReduceProject(47028) <> 0))
                    If xmlMacroNode IsNot Nothing Then
                        ' strLibraryName is built by ConfigEventArgs from the current name, the
                        ' found node's value and "", and it feeds both tests below.
                        strLibraryName = _
                            ConfigEventArgs.ReduceProject(strMacroName, _
                            MenuLayout.ReduceProject(xmlMacroNode), "")
                        ' VB's Or evaluates both DeviceLoader calls every time. A match in either
                        ' the library-name piece or the node-value piece joins the two names with
                        ' TreeNodeList and no marker; otherwise NetworkContext puts the marker
                        ' between them.
                        If DeviceLoader.ReduceProject( _
                            XmlFileSite.ReduceProject(strLibraryName, DriveQueue.ReduceProject(47032)), _
                            OutlineProvider.ReduceProject(8399), _
                            DriveQueue.ReduceProject(47036) <> 0) = DriveQueue.ReduceProject(47040) Or _
                            DeviceLoader.ReduceProject( _
                            TextFileContext.ReduceProject(MenuLayout.ReduceProject(xmlMacroNode), DriveQueue.ReduceProject(47044)), _
                            OutlineProvider.ReduceProject(8399), _
                            DriveQueue.ReduceProject(47048) <> 0) = DriveQueue.ReduceProject(47052) Then
                            strMacroName = _
                                TreeNodeList.ReduceProject( _
                                MenuLayout.ReduceProject(xmlMacroNode), _
                                strLibraryName)
                        Else
                            strMacroName = _
                                NetworkContext.ReduceProject( _
                                MenuLayout.ReduceProject(xmlMacroNode), _
                                OutlineProvider.ReduceProject(8399), _
                                strLibraryName)
                        End If
                    End If
                End If
            End If

            ' The second stage runs only when strMacroName compares to "" with this particular
            ' DeviceLoader result, so a name formed in the first stage usually decides what is
            ' returned.
            If DeviceLoader.ReduceProject(strMacroName, "", DriveQueue.ReduceProject(47056) <> 0) = _
                DriveQueue.ReduceProject(47060) Then
                ' This overwrites strMacroName only when the child exists; otherwise the earlier
                ' value carries into the branch tests below.
                xmlMacroNode = _
                    MemorySet.ReduceProject(xmlMacroLayoutInfo, _
                    DiskCollection.zs(DriveQueue.ReduceProject(47064), DriveQueue.ReduceProject(47068) <> 0))
                If xmlMacroNode IsNot Nothing Then
                    strMacroName = MenuLayout.ReduceProject(xmlMacroNode)
                End If

                ' The branch order matters, because the first test that holds decides how the
                ' child's value is used.
                xmlMacroNode = _
                    MemorySet.ReduceProject(xmlMacroLayoutInfo, _
                    DiskCollection.zs(DriveQueue.ReduceProject(47072), DriveQueue.ReduceProject(47076) <> 0))
                If xmlMacroNode IsNot Nothing Then
                    If DeviceLoader.ReduceProject( _
                        XmlFileSite.ReduceProject(MenuLayout.ReduceProject(xmlMacroNode), DriveQueue.ReduceProject(47080)), _
                        OutlineProvider.ReduceProject(8399), _
                        DriveQueue.ReduceProject(47084) <> 0) = DriveQueue.ReduceProject(47088) Then
                        ' When a piece of the child's value matches the marker, the value is
                        ' appended to the current name with no separator added.
                        strMacroName = TreeNodeList.ReduceProject(strMacroName, MenuLayout.ReduceProject(xmlMacroNode))
                    ElseIf NodeDesigner.ReduceProject( _
                        EditorHelper.ReduceProject(MenuLayout.ReduceProject(xmlMacroNode), ChrW(DriveQueue.ReduceProject(47092))) _
                        ) >= DriveQueue.aaa(47096) Then
                        ' When NodeDesigner's result on the value split at the ChrW character
                        ' reaches the DriveQueue.aaa threshold, the child's value replaces the
                        ' name outright.
                        strMacroName = MenuLayout.ReduceProject(xmlMacroNode)
                    ElseIf DeviceLoader.ReduceProject(strMacroName, "", DriveQueue.ReduceProject(47104) <> 0) <> _
                        DriveQueue.ReduceProject(47108) Then
                        ' If the current name passes the "" comparison, the value is appended
                        ' after the marker.
                        strMacroName = _
                            NetworkContext.ReduceProject( _
                            strMacroName, _
                            OutlineProvider.ReduceProject(8399), _
                            MenuLayout.ReduceProject(xmlMacroNode))
                    Else
                        ' In all other cases the child's value is used alone.
                        strMacroName = MenuLayout.ReduceProject(xmlMacroNode)
                    End If
                End If
            End If

            ' The result can still be "" when none of the looked-up children exist.
            Return strMacroName
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(47112), DriveQueue.ReduceProject(47116) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Returns a grandchild's value through a fixed two-step lookup. A missing node at either step
    ''' gives "" rather than an error.
    ''' </summary>
    Public Function OrderBookmark( _
        ByVal xmlMacroLayoutInfo As System.Xml.XmlNode) As String

        If xmlMacroLayoutInfo Is Nothing Then Return ""
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim strMacroName As String = ""
            Dim xmlMacrosNode As System.Xml.XmlNode
            Dim xmlNodeChild As System.Xml.XmlNode

            xmlMacrosNode = _
                MemorySet.ReduceProject(xmlMacroLayoutInfo, _
                DiskCollection.zs(DriveQueue.ReduceProject(47120), DriveQueue.ReduceProject(47124) <> 0))
            If xmlMacrosNode IsNot Nothing Then
                xmlNodeChild = _
                    MemorySet.ReduceProject(xmlMacrosNode, _
                    DiskCollection.zs(DriveQueue.ReduceProject(47128), DriveQueue.ReduceProject(47132) <> 0))
                If xmlNodeChild IsNot Nothing Then
                    strMacroName = MenuLayout.ReduceProject(xmlNodeChild)
                End If
            End If

            Return strMacroName
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(47136), DriveQueue.ReduceProject(47140) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Returns the value of a node three levels down. The alternate path applies only when the
    ''' first-level node is missing, and it starts from the input node with different names.
    ''' </summary>
    Public Function UnregisterProject( _
        ByVal xmlMacroLayoutInfo As System.Xml.XmlNode) As String

        If xmlMacroLayoutInfo Is Nothing Then Return ""
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim strExampleScriptName As String = ""
            Dim xmlExamplesNode As System.Xml.XmlNode
            Dim xmlNodeChild As System.Xml.XmlNode
            Dim xmlNodeExampleScript As System.Xml.XmlNode

            xmlExamplesNode = _
                MemorySet.ReduceProject(xmlMacroLayoutInfo, _
                DiskCollection.zs(DriveQueue.ReduceProject(47144), DriveQueue.ReduceProject(47148) <> 0))
            ' When the first level exists but a deeper node is missing, the result is "" and the
            ' alternate path is not tried.
            If xmlExamplesNode IsNot Nothing Then
                xmlNodeChild = _
                    MemorySet.ReduceProject(xmlExamplesNode, _
                    DiskCollection.zs(DriveQueue.ReduceProject(47152), DriveQueue.ReduceProject(47156) <> 0))
                If xmlNodeChild IsNot Nothing Then
                    xmlNodeExampleScript = _
                        MemorySet.ReduceProject(xmlNodeChild, _
                        DiskCollection.zs(DriveQueue.ReduceProject(47160), DriveQueue.ReduceProject(47164) <> 0))
                    If xmlNodeExampleScript IsNot Nothing Then
                        strExampleScriptName = MenuLayout.ReduceProject(xmlNodeExampleScript)
                    End If
                End If
            Else
                ' The alternate chain has two steps instead of three, both using their own
                ' DriveQueue-derived names.
                xmlNodeChild = _
                    MemorySet.ReduceProject(xmlMacroLayoutInfo, _
                    DiskCollection.zs(DriveQueue.ReduceProject(47168), DriveQueue.ReduceProject(47172) <> 0))
                If xmlNodeChild IsNot Nothing Then
                    xmlNodeExampleScript = _
                        MemorySet.ReduceProject(xmlNodeChild, _
                        DiskCollection.zs(DriveQueue.ReduceProject(47176), DriveQueue.ReduceProject(47180) <> 0))
                    If xmlNodeExampleScript IsNot Nothing Then
                        strExampleScriptName = MenuLayout.ReduceProject(xmlNodeExampleScript)
                    End If
                End If
            End If

            Return strExampleScriptName
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(47184), DriveQueue.ReduceProject(47188) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Steps from the input node through TextFileCollection until a node's StreamSerializer name
    ''' matches one of twelve fixed names, or until the next step would give Nothing. It then
    ''' returns the value of the child whose name is OutlineProvider.ReduceProject(11646) joined
    ''' with strLinguistCode. A missing child, or an input whose first step already gives Nothing,
    ''' returns "".
    ''' </summary>
    Public Function ReduceProject( _
        ByVal xmlMacroLayoutInfo As System.Xml.XmlNode, _
        ByVal strLinguistCode As String) As String
        If xmlMacroLayoutInfo Is Nothing Then Return ""
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim strNodeName As String
            Dim xmlFunctionNode As System.Xml.XmlNode

            ' When the first step from the input gives Nothing, the method returns "" at once
            ' instead of looking at the input's own children.
            If TextFileCollection.ReduceProject( _
                xmlMacroLayoutInfo) IsNot Nothing Then
                xmlFunctionNode = _
                    xmlMacroLayoutInfo
                ' The loop stops on the node whose next step would be Nothing, so xmlFunctionNode
                ' never becomes Nothing here.
                Do Until TextFileCollection.ReduceProject(xmlFunctionNode) Is Nothing
                    ' strNodeName holds the name set at the bottom of the previous pass, so each
                    ' test checks the node the loop has just reached.
                    If DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11174), _
                        DriveQueue.ReduceProject(47196) <> 0) = DriveQueue.ReduceProject(47200) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11197), _
                        DriveQueue.ReduceProject(47204) <> 0) = DriveQueue.ReduceProject(47208) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11222), _
                        DriveQueue.ReduceProject(47212) <> 0) = DriveQueue.ReduceProject(47216) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11261), _
                        DriveQueue.ReduceProject(47220) <> 0) = DriveQueue.ReduceProject(47224) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11326), _
                        DriveQueue.ReduceProject(47228) <> 0) = DriveQueue.ReduceProject(47232) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11351), _
                        DriveQueue.ReduceProject(47236) <> 0) = DriveQueue.ReduceProject(47240) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11398), _
                        DriveQueue.ReduceProject(47244) <> 0) = DriveQueue.ReduceProject(47248) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11449), _
                        DriveQueue.ReduceProject(47252) <> 0) = DriveQueue.ReduceProject(47256) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11518), _
                        DriveQueue.ReduceProject(47260) <> 0) = DriveQueue.ReduceProject(47264) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11551), _
                        DriveQueue.ReduceProject(47268) <> 0) = DriveQueue.ReduceProject(47272) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11608), _
                        DriveQueue.ReduceProject(47276) <> 0) = DriveQueue.ReduceProject(47280) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11637), _
                        DriveQueue.ReduceProject(47284) <> 0) = DriveQueue.ReduceProject(47288) Then
                        Exit Do
                    End If

                    ' The node advances first and the name is taken from the new node, which keeps
                    ' the name and node in step for the next pass's tests.
                    xmlFunctionNode = TextFileCollection.ReduceProject(xmlFunctionNode)
                    strNodeName = StreamSerializer.ReduceProject(xmlFunctionNode)
                Loop

                ' The child name depends on strLinguistCode, so each code looks up its own child
                ' under the node where the walk stopped.
                If MemorySet.ReduceProject(xmlFunctionNode, TreeNodeList.ReduceProject( _
                            OutlineProvider.ReduceProject(11646) _
                            , strLinguistCode _
                            )) IsNot Nothing Then
                    Return MenuLayout.ReduceProject( _
                        MemorySet.ReduceProject(xmlFunctionNode, TreeNodeList.ReduceProject( _
                        OutlineProvider.ReduceProject(11646) _
                        , strLinguistCode _
                        )))
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(47292), DriveQueue.ReduceProject(47296) <> 0)
        End If

    End Function

    ''' <summary>
    ''' Walks through TextFileCollection in the same way, but against eleven fixed names, and
    ''' returns the name of the node where the walk stopped instead of a child's value. If no name
    ''' matched, that is the name of the last node reached before the next step would give Nothing.
    ''' </summary>
    Public Function DisposeAspect( _
        ByVal xmlMacroLayoutInfo As System.Xml.XmlNode) As String

        If xmlMacroLayoutInfo Is Nothing Then Return ""
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim strNodeName As String
            Dim xmlNodeFunctionCall As System.Xml.XmlNode

            ' An input whose first step gives Nothing returns "" without walking.
            If TextFileCollection.ReduceProject( _
                xmlMacroLayoutInfo) Is Nothing Then
                Return ""
            Else
                xmlNodeFunctionCall = xmlMacroLayoutInfo
                Do Until TextFileCollection.ReduceProject(xmlNodeFunctionCall) Is Nothing
                    If DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11174), _
                        DriveQueue.ReduceProject(47304) <> 0) = DriveQueue.ReduceProject(47308) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11197), _
                        DriveQueue.ReduceProject(47312) <> 0) = DriveQueue.ReduceProject(47316) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11222), _
                        DriveQueue.ReduceProject(47320) <> 0) = DriveQueue.ReduceProject(47324) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11261), _
                        DriveQueue.ReduceProject(47328) <> 0) = DriveQueue.ReduceProject(47332) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11326), _
                        DriveQueue.ReduceProject(47336) <> 0) = DriveQueue.ReduceProject(47340) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11351), _
                        DriveQueue.ReduceProject(47344) <> 0) = DriveQueue.ReduceProject(47348) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11398), _
                        DriveQueue.ReduceProject(47352) <> 0) = DriveQueue.ReduceProject(47356) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11449), _
                        DriveQueue.ReduceProject(47360) <> 0) = DriveQueue.ReduceProject(47364) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11518), _
                        DriveQueue.ReduceProject(47368) <> 0) = DriveQueue.ReduceProject(47372) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11551), _
                        DriveQueue.ReduceProject(47376) <> 0) = DriveQueue.ReduceProject(47380) Then
                        Exit Do
                    ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(11608), _
                        DriveQueue.ReduceProject(47384) <> 0) = DriveQueue.ReduceProject(47388) Then
                        Exit Do
                    End If

                    ' This advance-then-read order makes the returned name belong to the node the
                    ' loop ended on.
                    xmlNodeFunctionCall = TextFileCollection.ReduceProject(xmlNodeFunctionCall)
                    strNodeName = StreamSerializer.ReduceProject(xmlNodeFunctionCall)
                Loop

                Return strNodeName
            End If
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(47392), DriveQueue.ReduceProject(47396) <> 0)
        End If

    End Function

    ''' <summary>
    ''' Two-level lookup in which each level first tries a DiskCollection.zs name and, only when
    ''' that gives Nothing, an OutlineProvider name. A node found under either name at the first
    ''' level is searched with both names at the second.
    ''' </summary>
    Public Function CloneMemory(ByVal xmlMacroLayoutInfo As System.Xml.XmlNode) As String
        If xmlMacroLayoutInfo Is Nothing Then Return ""
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim strCloneTarget As String = ""
            Dim xmlMacroNode As System.Xml.XmlNode = _
                MemorySet.ReduceProject(xmlMacroLayoutInfo, _
                DiskCollection.zs(DriveQueue.ReduceProject(47400), DriveQueue.ReduceProject(47404) <> 0))
            If xmlMacroNode Is Nothing Then _
                xmlMacroNode = MemorySet.ReduceProject(xmlMacroLayoutInfo, OutlineProvider.ReduceProject(11653))
            If xmlMacroNode IsNot Nothing Then
                Dim xmlNodeChild As System.Xml.XmlNode = _
                    MemorySet.ReduceProject(xmlMacroNode, _
                    DiskCollection.zs(DriveQueue.ReduceProject(47408), DriveQueue.ReduceProject(47412) <> 0))
                If xmlNodeChild Is Nothing Then _
                    xmlNodeChild = MemorySet.ReduceProject(xmlMacroNode, OutlineProvider.ReduceProject(11718))
                If xmlNodeChild IsNot Nothing Then
                    strCloneTarget = MenuLayout.ReduceProject(xmlNodeChild)
                End If
            End If

            Return strCloneTarget
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(47416), DriveQueue.ReduceProject(47420) <> 0)
        End If

    End Function

    ''' <summary>
    ''' Single lookup of a fixed child, returning "" when it is missing.
    ''' </summary>
    Public Function FreeReference(ByVal xmlMacroLayoutInfo As System.Xml.XmlNode) As String
        If xmlMacroLayoutInfo Is Nothing Then Return ""
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim xmlReferenceNode As System.Xml.XmlNode
            Dim strMacroParameterKeyWord As String = ""

            xmlReferenceNode = _
                MemorySet.ReduceProject(xmlMacroLayoutInfo, _
                OutlineProvider.ReduceProject(11771))
            If xmlReferenceNode IsNot Nothing Then
                strMacroParameterKeyWord = MenuLayout.ReduceProject(xmlReferenceNode)
            End If

            Return strMacroParameterKeyWord
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(47424), DriveQueue.ReduceProject(47428) <> 0)
        End If

    End Function

    ''' <summary>
    ''' Collects one string per matching node under a container child into the list
    ''' GroupInfo.ReduceProject supplies. The container comes back with no strings added when the
    ''' input is Nothing, when the gate fails, or when the container is missing.
    ''' </summary>
    Public Function DoctypeView( _
        ByVal xmlMacroLayoutInfo As System.Xml.XmlNode) As System.Collections.Generic.List(Of String)

        If xmlMacroLayoutInfo Is Nothing Then Return GroupInfo.ReduceProject()
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim lstStrMacroTypes As List(Of String) = _
                GroupInfo.ReduceProject()
            Dim xmlDoctypesNode As System.Xml.XmlNode = _
                MemorySet.ReduceProject(xmlMacroLayoutInfo, OutlineProvider.ReduceProject(11804))
            If xmlDoctypesNode IsNot Nothing Then
                Dim xmlDoctypeList As System.Xml.XmlNodeList = _
                    DriveTable.ReduceProject(xmlDoctypesNode, OutlineProvider.ReduceProject(11851))
                ' Strings are added in node-list order through AddinCollection, so any duplicate
                ' handling is left to that helper.
                For Each xmlNodeChild As System.Xml.XmlNode In xmlDoctypeList
                    AddinCollection.ReduceProject(lstStrMacroTypes, MenuLayout.ReduceProject(xmlNodeChild))
                Next
            End If

            Return lstStrMacroTypes
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return GroupInfo.ReduceProject()
        End If

    End Function

    ''' <summary>
    ''' Finds a table node by trying three names in turn, then a child under it by trying two names,
    ''' and returns that child's value or "".
    ''' </summary>
    Public Function UncheckView( _
        ByVal xmlMacroLayoutInfo As System.Xml.XmlNode) As String

        If xmlMacroLayoutInfo Is Nothing Then Return ""
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim strLinkType As String = ""
            Dim xmlTableNode As System.Xml.XmlNode = _
                MemorySet.ReduceProject(xmlMacroLayoutInfo, _
                DiskCollection.zs(DriveQueue.ReduceProject(47432), DriveQueue.ReduceProject(47436) <> 0))
            ' Each fallback runs only when the earlier lookup gave Nothing, so the earlier names
            ' take precedence when several exist.
            If xmlTableNode Is Nothing Then
                xmlTableNode = MemorySet.ReduceProject(xmlMacroLayoutInfo, OutlineProvider.ReduceProject(11886))
            End If
            If xmlTableNode Is Nothing Then
                xmlTableNode = MemorySet.ReduceProject(xmlMacroLayoutInfo, OutlineProvider.ReduceProject(11905))
            End If
            If xmlTableNode IsNot Nothing Then
                Dim xmlNodeChild As System.Xml.XmlNode = _
                    MemorySet.ReduceProject(xmlTableNode, _
                    DiskCollection.zs(DriveQueue.ReduceProject(47440), DriveQueue.ReduceProject(47444) <> 0))
                If xmlNodeChild Is Nothing Then _
                    xmlNodeChild = _
                        MemorySet.ReduceProject(xmlTableNode, OutlineProvider.ReduceProject(11962))
                If xmlNodeChild IsNot Nothing Then
                    strLinkType = MenuLayout.ReduceProject(xmlNodeChild)
                End If
            End If

            Return strLinkType
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(47448), DriveQueue.ReduceProject(47452) <> 0)
        End If

    End Function

    ''' <summary>
    ''' Concatenates an instruction string from the nodes in a parameter list. For each node, the
    ''' name taken from its BuilderSerializer result picks one of three cases. The first case
    ''' appends up to five optional child values in fixed order, each followed by a suffix from
    ''' OutlineProvider. The other two cases append the BuilderSerializer node's own value followed
    ''' by the suffix from OutlineProvider.ReduceProject(12199).
    ''' </summary>
    Public Function FindPackage( _
        ByVal xmlMacroLayoutInfo As System.Xml.XmlNode) As String

        If xmlMacroLayoutInfo Is Nothing Then Return ""
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            Dim strInstruction As String = ""
            Dim xmlParameterList As System.Xml.XmlNodeList
            Dim strNodeName As String

            xmlParameterList = _
                DriveTable.ReduceProject(xmlMacroLayoutInfo, OutlineProvider.ReduceProject(12013))
            If DialogScope.ReduceProject(xmlParameterList) = DriveQueue.ReduceProject(47456) Then
                xmlParameterList = _
                    DriveTable.ReduceProject(xmlMacroLayoutInfo, OutlineProvider.ReduceProject(12013))
            End If

            For Each xmlNodeChild As System.Xml.XmlNode In xmlParameterList
                ' The case is chosen by the name of the BuilderSerializer result, not of the list
                ' node, while the five lookups in the first case search the list node itself.
                strNodeName = StreamSerializer.ReduceProject(BuilderSerializer.ReduceProject(xmlNodeChild))
                If DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(12066), _
                    DriveQueue.ReduceProject(47460) <> 0) = DriveQueue.ReduceProject(47464) Then
                    If xmlNodeChild IsNot Nothing Then
                        If MemorySet.ReduceProject( _
                            xmlNodeChild, _
                            OutlineProvider.ReduceProject(12079)) IsNot Nothing Then
                            ' Values are appended in this code's order, not document order. Two
                            ' suffixes alternate: OutlineProvider.ReduceProject(1) after the
                            ' first, third and fourth values, and
                            ' OutlineProvider.ReduceProject(12199) after the second and fifth.
                            strInstruction = _
                                NetworkContext.ReduceProject( _
                                strInstruction, _
                                MenuLayout.ReduceProject(MemorySet.ReduceProject( _
                                xmlNodeChild, _
                                OutlineProvider.ReduceProject(12079))), _
                                OutlineProvider.ReduceProject(1))
                        End If
                        ' Each of the five children is optional; a missing one adds neither its
                        ' value nor its suffix.
                        If MemorySet.ReduceProject( _
                            xmlNodeChild, _
                            OutlineProvider.ReduceProject(12142)) IsNot Nothing Then
                            strInstruction = _
                                NetworkContext.ReduceProject( _
                                strInstruction, _
                                MenuLayout.ReduceProject(MemorySet.ReduceProject( _
                                xmlNodeChild, _
                                OutlineProvider.ReduceProject(12142))), _
                                OutlineProvider.ReduceProject(12199))
                        End If
                        If MemorySet.ReduceProject( _
                            xmlNodeChild, _
                            OutlineProvider.ReduceProject(12206)) IsNot Nothing Then
                            strInstruction = _
                                NetworkContext.ReduceProject( _
                                strInstruction, _
                                MenuLayout.ReduceProject(MemorySet.ReduceProject( _
                                xmlNodeChild, _
                                OutlineProvider.ReduceProject(12206))), _
                                OutlineProvider.ReduceProject(1))
                        End If
                        If MemorySet.ReduceProject( _
                            xmlNodeChild, _
                            OutlineProvider.ReduceProject(12267)) IsNot Nothing Then
                            strInstruction = _
                                NetworkContext.ReduceProject( _
                                strInstruction, _
                                MenuLayout.ReduceProject(MemorySet.ReduceProject( _
                                xmlNodeChild, _
                                OutlineProvider.ReduceProject(12267))), _
                                OutlineProvider.ReduceProject(1))
                        End If
                        If MemorySet.ReduceProject( _
                            xmlNodeChild, _
                            OutlineProvider.ReduceProject(12320)) IsNot Nothing Then
                            strInstruction = _
                                NetworkContext.ReduceProject( _
                                strInstruction, _
                                MenuLayout.ReduceProject(MemorySet.ReduceProject( _
                                xmlNodeChild, _
                                OutlineProvider.ReduceProject(12320))), _
                                OutlineProvider.ReduceProject(12199))
                        End If
                    End If
                ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(12383), _
                    DriveQueue.ReduceProject(47468) <> 0) = DriveQueue.ReduceProject(47472) Then
                    If xmlNodeChild IsNot Nothing Then
                        ' The second and third cases append the same expression, so they differ
                        ' only in the name that selects them.
                        strInstruction = _
                            NetworkContext.ReduceProject( _
                            strInstruction, _
                            MenuLayout.ReduceProject(BuilderSerializer.ReduceProject(xmlNodeChild)), _
                            OutlineProvider.ReduceProject(12199))
                    End If
                ElseIf DeviceLoader.ReduceProject(strNodeName, OutlineProvider.ReduceProject(12408), _
                    DriveQueue.ReduceProject(47476) <> 0) = DriveQueue.ReduceProject(47480) Then
                    If xmlNodeChild IsNot Nothing Then
                        strInstruction = _
                            NetworkContext.ReduceProject( _
                            strInstruction, _
                            MenuLayout.ReduceProject(BuilderSerializer.ReduceProject(xmlNodeChild)), _
                            OutlineProvider.ReduceProject(12199))
                    End If
                End If
            Next

            ' Returns "" when no node matches any of the three names.
            Return strInstruction
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            Return DiskCollection.zs(DriveQueue.ReduceProject(47484), DriveQueue.ReduceProject(47488) <> 0)
        End If

    End Function

    ''' <summary>
    ''' Reports whether any item in lstMtextsWide lies within dblPrecision of the given point on
    ''' both axes, comparing x with lockInitialized and y with windowCollection. It returns the
    ''' DriveQueue-derived match result at the first such item, or the no-match result once the scan
    ''' finishes.
    ''' </summary>
    Public Function ReduceProject( _
        ByVal dblPosX As Double, _
        ByVal dblPosY As Double, _
        ByRef lstMtextsWide As List(Of AssemblyScope)) As Boolean
        If Not ContextDictionary.fo Then
            Dim blnActivated As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo Then
            ' The tolerance comes from DriveQueue.aaa and is compared with a strict less-than, so
            ' a difference exactly equal to it does not match.
            Dim dblPrecision As Double = DriveQueue.aaa(47928)
            Dim lngMaxIndex As Integer
            ' The last index is the MenuItemResolver result less an offset. When that result
            ' equals one particular DriveQueue value, a separate constant is used instead, so the
            ' count formula is not applied to that case.
            If MenuItemResolver.ReduceProject(lstMtextsWide) <> DriveQueue.ReduceProject(47936) Then
                lngMaxIndex = MenuItemResolver.ReduceProject(lstMtextsWide) - DriveQueue.ReduceProject(47940)
            Else
                lngMaxIndex = DriveQueue.ReduceProject(47944)
            End If
            Dim lngIndex As Integer
            ' Items are scanned from a fixed start index up to lngMaxIndex, and only the first
            ' item within tolerance matters.
            For lngIndex = DriveQueue.ReduceProject(47948) To lngMaxIndex Step DriveQueue.ReduceProject(47956)
                ' ClientDesigner is applied to each coordinate difference before comparison. Both
                ' axes must pass for the same item, so x and y are never matched from different
                ' items.
                If ClientDesigner.ReduceProject(dblPosX - ImageService.ReduceProject(lstMtextsWide, lngIndex).lockInitialized) < dblPrecision Then
                    If ClientDesigner.ReduceProject(dblPosY - ImageService.ReduceProject(lstMtextsWide, lngIndex).windowCollection) < dblPrecision Then
                        Return DriveQueue.ReduceProject(47952) <> 0
                    End If
                End If
            Next
            ' Reached only when no item passed both tests, including when the loop bounds gave no
            ' passes.
            Return DriveQueue.ReduceProject(47960) <> 0
        Else
            Dim valDialogResult As System.Windows.Forms.DialogResult = _
                ConfigDesigner.ReduceProject(New ViewCollection)
            ' On a failed gate, the dialog result is not used and a separate DriveQueue constant
            ' decides the Boolean returned.
            Return DriveQueue.ReduceProject(47964) <> 0
        End If
    End Function

#End Region

End Module
