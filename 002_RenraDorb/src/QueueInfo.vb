' Reads string values, string lists and two lists of ReferenceDictionary entries out of XmlNode
' trees, and trims strings and tests points. Almost every public routine first calls
' ClientEventArgs.NavigateCondition when AssemblySet.eo is not set and then tests the flag again.
' If it is still not set, the routine hands a new ConditionContext to LineFactory and returns a
' fallback instead of doing its work. The XML routines move from the given node to child nodes
' found through PartitionType (one node) or PageLoader (a node list), using keys from
' StreamInvoker.acv or TreeNodeSerializer, and read text through PcitureService. The module holds
' no fields, so calls do not depend on each other beyond the state kept in AssemblySet.
Imports HostMgd
Imports Mapimgd
Imports System
Imports System.Math
Imports System.Xml
Imports RenraDor.a
Friend Module QueueInfo
    ''' <summary>
    ''' Fills firstItems from items under one group of the root found in document, and secondItems
    ''' from items under a second group. Both lists are passed ByRef, but the method only hands them
    ''' to BookmarkSite.NavigateCondition and never reassigns them.
    ''' </summary>
    Public Sub NavigateCondition(ByRef firstItems As List(Of ReferenceDictionary), ByRef secondItems As List(Of ReferenceDictionary), document As XmlDocument)
        ' Unlike the other routines, this one gates on the Boolean that
        ' ClientEventArgs.NavigateCondition returns, not on AssemblySet.eo. When that call returns
        ' False, nothing is read and neither list is touched.
        If ClientEventArgs.NavigateCondition() Then
            ' If the root node is missing, the method ends with both lists unchanged. Every later
            ' lookup is null-checked the same way, so absent parts of the XML are skipped instead
            ' of causing an exception.
            Dim rootNode As XmlNode = PartitionType.NavigateCondition(document, StreamInvoker.acv(ConditionFactory.NavigateCondition(42440), ConditionFactory.NavigateCondition(42444) <> 0))
            If rootNode IsNot Nothing Then
                ' The first group's items feed firstItems. If this group is missing, only that
                ' half is skipped.
                Dim groupNode As XmlNode = PartitionType.NavigateCondition(rootNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42448), ConditionFactory.NavigateCondition(42452) <> 0))
                If groupNode IsNot Nothing Then
                    Dim itemNodes As XmlNodeList = PageLoader.NavigateCondition(groupNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42456), ConditionFactory.NavigateCondition(42460) <> 0))
                    ' Each item adds at most one entry. An item without the first value node is
                    ' skipped entirely, even if it has the second one.
                    For Each itemNode As XmlNode In itemNodes
                        Dim valueNode As XmlNode = PartitionType.NavigateCondition(itemNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42464), ConditionFactory.NavigateCondition(42468) <> 0))
                        If valueNode IsNot Nothing Then
                            Dim entry As New ReferenceDictionary
                            ' entry.r gets a new String array sized by a ConditionFactory value.
                            ' Both DeploymentSite calls below write against this same array, so it
                            ' must exist before either call.
                            entry.r = New String(ConditionFactory.NavigateCondition(42472) - 1) {}
                            ' The argument array puts a ConditionFactory constant at one slot and
                            ' the value node's text at another. The array goes to DeploymentSite
                            ' together with entry.r, and the same pattern is repeated for the
                            ' optional second value.
                            Dim values As Object() = New Object(ConditionFactory.NavigateCondition(42476) - 1) {}
                            values(ConditionFactory.NavigateCondition(42480)) = ConditionFactory.NavigateCondition(42484)
                            values(ConditionFactory.NavigateCondition(42488)) = PcitureService.NavigateCondition(valueNode)
                            DeploymentSite.NavigateCondition(entry.r, values, Nothing)
                            ' The second value node is optional. When it is absent, the entry is
                            ' still added with only the first value applied.
                            valueNode = PartitionType.NavigateCondition(itemNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42492), ConditionFactory.NavigateCondition(42496) <> 0))
                            If valueNode IsNot Nothing Then
                                values = New Object(ConditionFactory.NavigateCondition(42500) - 1) {}
                                values(ConditionFactory.NavigateCondition(42504)) = ConditionFactory.NavigateCondition(42508)
                                values(ConditionFactory.NavigateCondition(42512)) = PcitureService.NavigateCondition(valueNode)
                                DeploymentSite.NavigateCondition(entry.r, values, Nothing)
                            End If
                            ' The entry is added only after both values are applied, so this
                            ' routine never passes a half-filled entry to the list.
                            BookmarkSite.NavigateCondition(firstItems, entry)
                        End If
                    Next
                End If
                ' The second group is looked up from rootNode independently of the first, so a
                ' missing first group does not stop secondItems from being filled.
                groupNode = PartitionType.NavigateCondition(rootNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42516), ConditionFactory.NavigateCondition(42520) <> 0))
                If groupNode IsNot Nothing Then
                    Dim itemNodes As XmlNodeList = PageLoader.NavigateCondition(groupNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42524), ConditionFactory.NavigateCondition(42528) <> 0))
                    ' These steps mirror the first loop but use their own keys. A change to one
                    ' loop usually needs the matching change in the other.
                    For Each itemNode As XmlNode In itemNodes
                        Dim valueNode As XmlNode = PartitionType.NavigateCondition(itemNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42532), ConditionFactory.NavigateCondition(42536) <> 0))
                        If valueNode IsNot Nothing Then
                            Dim entry As New ReferenceDictionary
                            entry.r = New String(ConditionFactory.NavigateCondition(42540) - 1) {}
                            Dim values As Object() = New Object(ConditionFactory.NavigateCondition(42544) - 1) {}
                            values(ConditionFactory.NavigateCondition(42548)) = ConditionFactory.NavigateCondition(42552)
                            values(ConditionFactory.NavigateCondition(42556)) = PcitureService.NavigateCondition(valueNode)
                            DeploymentSite.NavigateCondition(entry.r, values, Nothing)
                            valueNode = PartitionType.NavigateCondition(itemNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42560), ConditionFactory.NavigateCondition(42564) <> 0))
                            If valueNode IsNot Nothing Then
                                values = New Object(ConditionFactory.NavigateCondition(42568) - 1) {}
                                values(ConditionFactory.NavigateCondition(42572)) = ConditionFactory.NavigateCondition(42576)
                                values(ConditionFactory.NavigateCondition(42580)) = PcitureService.NavigateCondition(valueNode)
                                DeploymentSite.NavigateCondition(entry.r, values, Nothing)
                            End If
                            ' Entries from the second group go only to secondItems. The two lists
                            ' never share an entry object.
                            BookmarkSite.NavigateCondition(secondItems, entry)
                        End If
                    Next
                End If
            End If
        Else
            ' Fallback when the check fails: LineFactory receives a new ConditionContext, and the
            ' method returns without reading the document.
            LineFactory.NavigateCondition(New ConditionContext())
        End If
    End Sub
    ''' <summary>
    ''' Returns text unchanged unless it holds more than a threshold number of characters matching a
    ''' TreeNodeSerializer string. Above the threshold, it returns a PathLoader cut of text taken at
    ''' the match nearest the end.
    ''' </summary>
    Public Function NavigateCondition(ByVal text As String) As String
        ' Gives ClientEventArgs a chance to set AssemblySet.eo. The flag is tested again right
        ' after, so the work runs only if this call leaves it set.
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        If AssemblySet.eo Then
            ' count starts from a ConditionFactory value. It grows by a fixed ConditionFactory
            ' step for each scanned position whose character (from SolutionProvider, then
            ' ViewList) gives the expected TemplateQueue comparison result against the
            ' TreeNodeSerializer string.
            Dim count As Integer = ConditionFactory.NavigateCondition(42584)
            Dim length As Integer = PartitionService.NavigateCondition(text)
            Dim index As Integer
            ' The loop's start, end offset and step all come from ConditionFactory, so which
            ' positions are scanned depends on those values as well as on length.
            For index = ConditionFactory.NavigateCondition(42588) To length - ConditionFactory.NavigateCondition(42592) Step ConditionFactory.NavigateCondition(42608)
                If TemplateQueue.NavigateCondition(ViewList.NavigateCondition(SolutionProvider.NavigateCondition(text, index)), TreeNodeSerializer.NavigateCondition(3768), ConditionFactory.NavigateCondition(42596) <> 0) = ConditionFactory.NavigateCondition(42600) Then
                    count += ConditionFactory.NavigateCondition(42604)
                End If
            Next
            ' With too few matches, text comes back unchanged, so input without enough separators
            ' passes straight through.
            If count <= ConditionFactory.NavigateCondition(42612) Then Return text
            ' The scan runs downward from length, so the first hit is the match nearest the end of
            ' text.
            For index = length To ConditionFactory.NavigateCondition(42636) Step ConditionFactory.NavigateCondition(42632)
                Dim character As String = WindowScope.NavigateCondition(text, index, ConditionFactory.NavigateCondition(42616))
                If TemplateQueue.NavigateCondition(character, TreeNodeSerializer.NavigateCondition(3768), ConditionFactory.NavigateCondition(42620) <> 0) = ConditionFactory.NavigateCondition(42624) Then
                    ' The result is PathLoader applied to text at a position offset from the
                    ' matching index, so the last match found bounds the returned string.
                    Return PathLoader.NavigateCondition(text, index - ConditionFactory.NavigateCondition(42628))
                End If
            Next
            ' Reached only when the backward scan finds no match. The result is then an empty
            ' string, not text.
            result = ""
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            ' Fallback: LineFactory gets a new ConditionContext, and the string comes from
            ' StreamInvoker.acv instead of from text.
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(42640), ConditionFactory.NavigateCondition(42644) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' The split uses the fixed TreeNodeSerializer string, not separator. The separator parameter
    ''' is only passed to DeploymentManager, and when that call returns True, text comes back whole.
    ''' </summary>
    Public Function NavigateCondition(ByVal text As String, ByVal separator As String) As String
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        If AssemblySet.eo Then
            Dim emptyValue As String = ""
            ' The TemplateQueue result against an empty string selects the path. On the other
            ' outcome, the method returns emptyValue without splitting.
            If TemplateQueue.NavigateCondition(text, "", ConditionFactory.NavigateCondition(42648) <> 0) <> ConditionFactory.NavigateCondition(42652) Then
                If DeploymentManager.NavigateCondition(separator) Then
                    result = text
                Else
                    Try
                        ' The split options are a ConditionFactory value cast to
                        ' StringSplitOptions, so whether empty parts are kept depends on that
                        ' value.
                        Dim parts As String() = DockingPaneType.NavigateCondition(text, PageContext.NavigateCondition(TreeNodeSerializer.NavigateCondition(3768)), CType(ConditionFactory.NavigateCondition(42656), StringSplitOptions))
                        Dim partCount As Integer = parts.Length
                        ' When the part count equals either of two ConditionFactory values,
                        ' DeviceStream joins two parts taken back from the end, each preceded by
                        ' the separator string. Any other count keeps a single part.
                        If partCount = ConditionFactory.NavigateCondition(42660) Or partCount = ConditionFactory.NavigateCondition(42664) Then
                            Return DeviceStream.NavigateCondition(TreeNodeSerializer.NavigateCondition(3768), parts(partCount - ConditionFactory.NavigateCondition(42668)), TreeNodeSerializer.NavigateCondition(3768), parts(partCount - ConditionFactory.NavigateCondition(42672)))
                        End If
                        ' For other counts, QueueLayout combines the separator string with one
                        ' part indexed back from the end.
                        result = QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(3768), parts(partCount - ConditionFactory.NavigateCondition(42676)))
                    Catch ex As Exception
                        OutlineQueue.NavigateCondition(ex)
                        result = text
                        CommandProvider.NavigateCondition()
                    End Try
                End If
            Else
                result = emptyValue
            End If
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(42680), ConditionFactory.NavigateCondition(42684) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Builds a string from a node's children. For nodes with one particular name, it first merges
    ''' in text from a node two ProjectInvoker steps away, then falls back to two other children
    ''' when the value is still in the empty-string state.
    ''' </summary>
    Public Function NavigateCondition(ByVal node As XmlNode) As String
        ' A null node returns an empty string before the AssemblySet.eo check, so the fallback
        ' path is not taken for null input.
        If node Is Nothing Then Return ""
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        If AssemblySet.eo Then
            Dim value As String = ""
            Dim current As XmlNode = PartitionType.NavigateCondition(node, StreamInvoker.acv(ConditionFactory.NavigateCondition(42688), ConditionFactory.NavigateCondition(42692) <> 0))
            ' value keeps its empty start when the first child is absent, which leads to the
            ' second pass below.
            If current IsNot Nothing Then value = PcitureService.NavigateCondition(current)
            Dim nodeName As String = StreamDictionary.NavigateCondition(node)
            ' Only a node whose own name gives the expected TemplateQueue result takes this
            ' branch. Other nodes go straight to the empty-value test.
            If TemplateQueue.NavigateCondition(nodeName, StreamInvoker.acv(ConditionFactory.NavigateCondition(42696), ConditionFactory.NavigateCondition(42700) <> 0), ConditionFactory.NavigateCondition(42704) <> 0) = ConditionFactory.NavigateCondition(42708) Then
                ' Two ProjectInvoker steps are chained, and the second step receives whatever the
                ' first returns.
                current = ProjectInvoker.NavigateCondition(ProjectInvoker.NavigateCondition(node))
                If current IsNot Nothing Then
                    current = PartitionType.NavigateCondition(current, StreamInvoker.acv(ConditionFactory.NavigateCondition(42712), ConditionFactory.NavigateCondition(42716) <> 0))
                    If current IsNot Nothing Then
                        ' combined is TextFileConverter applied to the value so far, the other
                        ' node's text and an empty string.
                        Dim combined As String = TextFileConverter.NavigateCondition(value, PcitureService.NavigateCondition(current), "")
                        ' If either test against the separator holds, QueueLayout joins the two
                        ' texts directly. Otherwise, FormCollection puts the separator between
                        ' them. The two tests are joined with Or, so both are always evaluated.
                        If TemplateQueue.NavigateCondition(PathLoader.NavigateCondition(combined, ConditionFactory.NavigateCondition(42720)), TreeNodeSerializer.NavigateCondition(3768), ConditionFactory.NavigateCondition(42724) <> 0) = ConditionFactory.NavigateCondition(42728) Or TemplateQueue.NavigateCondition(ConditionScope.NavigateCondition(PcitureService.NavigateCondition(current), ConditionFactory.NavigateCondition(42732)), TreeNodeSerializer.NavigateCondition(3768), ConditionFactory.NavigateCondition(42736) <> 0) = ConditionFactory.NavigateCondition(42740) Then
                            value = QueueLayout.NavigateCondition(PcitureService.NavigateCondition(current), combined)
                        Else
                            value = FormCollection.NavigateCondition(PcitureService.NavigateCondition(current), TreeNodeSerializer.NavigateCondition(3768), combined)
                        End If
                    End If
                End If
            End If
            ' The second pass runs only when value compares to an empty string with the
            ' ConditionFactory outcome. It can replace whatever the first pass produced.
            If TemplateQueue.NavigateCondition(value, "", ConditionFactory.NavigateCondition(42744) <> 0) = ConditionFactory.NavigateCondition(42748) Then
                current = PartitionType.NavigateCondition(node, StreamInvoker.acv(ConditionFactory.NavigateCondition(42752), ConditionFactory.NavigateCondition(42756) <> 0))
                ' When this child exists, its text becomes the base value for the joins below,
                ' replacing the result of the first pass.
                If current IsNot Nothing Then value = PcitureService.NavigateCondition(current)
                current = PartitionType.NavigateCondition(node, StreamInvoker.acv(ConditionFactory.NavigateCondition(42760), ConditionFactory.NavigateCondition(42764) <> 0))
                If current IsNot Nothing Then
                    ' There are four outcomes. If a PathLoader slice of the second child's text
                    ' matches the separator, QueueLayout prefixes value. If the BookmarkDesigner
                    ' result of Config on that text and a ChrW character reaches a
                    ' ConditionFactory.zw bound, that text replaces value. If value is not empty,
                    ' FormCollection inserts the separator. Otherwise, the text is taken alone.
                    If TemplateQueue.NavigateCondition(PathLoader.NavigateCondition(PcitureService.NavigateCondition(current), ConditionFactory.NavigateCondition(42768)), TreeNodeSerializer.NavigateCondition(3768), ConditionFactory.NavigateCondition(42772) <> 0) = ConditionFactory.NavigateCondition(42776) Then
                        value = QueueLayout.NavigateCondition(value, PcitureService.NavigateCondition(current))
                    ElseIf BookmarkDesigner.NavigateCondition(Config.NavigateCondition(PcitureService.NavigateCondition(current), ChrW(ConditionFactory.NavigateCondition(42780)))) >= ConditionFactory.zw(42784) Then
                        value = PcitureService.NavigateCondition(current)
                    ElseIf TemplateQueue.NavigateCondition(value, "", ConditionFactory.NavigateCondition(42792) <> 0) <> ConditionFactory.NavigateCondition(42796) Then
                        value = FormCollection.NavigateCondition(value, TreeNodeSerializer.NavigateCondition(3768), PcitureService.NavigateCondition(current))
                    Else
                        value = PcitureService.NavigateCondition(current)
                    End If
                End If
            End If
            result = value
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            ' Fallback: the result comes from StreamInvoker.acv, and the node is not read.
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(42800), ConditionFactory.NavigateCondition(42804) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Returns the text of a node two levels below node, reached by two fixed keys. If either level
    ''' is missing, it returns an empty string, and no alternative keys are tried.
    ''' </summary>
    Public Function SearchServer(ByVal node As XmlNode) As String
        If node Is Nothing Then Return ""
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        If AssemblySet.eo Then
            Dim value As String = ""
            Dim parentNode As XmlNode = PartitionType.NavigateCondition(node, StreamInvoker.acv(ConditionFactory.NavigateCondition(42808), ConditionFactory.NavigateCondition(42812) <> 0))
            If parentNode IsNot Nothing Then
                Dim childNode As XmlNode = PartitionType.NavigateCondition(parentNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42816), ConditionFactory.NavigateCondition(42820) <> 0))
                If childNode IsNot Nothing Then value = PcitureService.NavigateCondition(childNode)
            End If
            result = value
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(42824), ConditionFactory.NavigateCondition(42828) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Reads a value three levels down when the outer child exists. When the outer child is
    ''' missing, it reads two levels down from node using different keys.
    ''' </summary>
    Public Function HideTreeNode(ByVal node As XmlNode) As String
        If node Is Nothing Then Return ""
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        If AssemblySet.eo Then
            Dim value As String = ""
            Dim outerNode As XmlNode = PartitionType.NavigateCondition(node, StreamInvoker.acv(ConditionFactory.NavigateCondition(42832), ConditionFactory.NavigateCondition(42836) <> 0))
            ' If the outer node is present but a deeper level is missing, the result stays empty.
            ' The second path is used only when the outer node itself is absent.
            If outerNode IsNot Nothing Then
                Dim innerNode As XmlNode = PartitionType.NavigateCondition(outerNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42840), ConditionFactory.NavigateCondition(42844) <> 0))
                If innerNode IsNot Nothing Then
                    Dim valueNode As XmlNode = PartitionType.NavigateCondition(innerNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42848), ConditionFactory.NavigateCondition(42852) <> 0))
                    If valueNode IsNot Nothing Then value = PcitureService.NavigateCondition(valueNode)
                End If
            Else
                Dim innerNode As XmlNode = PartitionType.NavigateCondition(node, StreamInvoker.acv(ConditionFactory.NavigateCondition(42856), ConditionFactory.NavigateCondition(42860) <> 0))
                If innerNode IsNot Nothing Then
                    Dim valueNode As XmlNode = PartitionType.NavigateCondition(innerNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(42864), ConditionFactory.NavigateCondition(42868) <> 0))
                    If valueNode IsNot Nothing Then value = PcitureService.NavigateCondition(valueNode)
                End If
            End If
            result = value
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(42872), ConditionFactory.NavigateCondition(42876) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Steps upward through ProjectInvoker until the current node's name matches one of twelve
    ''' TreeNodeSerializer strings, or until no further step exists. It then returns the text of the
    ''' child keyed by QueueLayout of a fixed string and key.
    ''' </summary>
    Public Function NavigateCondition(ByVal node As XmlNode, ByVal key As String) As String
        If node Is Nothing Then Return ""
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        ' nodeName starts as Nothing and is set only after a step, so node's own name is never
        ' tested. The first pass always compares Nothing.
        Dim nodeName As String = Nothing
        If AssemblySet.eo Then
            ' A node with no ProjectInvoker step at all returns an empty string immediately,
            ' before any key lookup.
            If ProjectInvoker.NavigateCondition(node) Is Nothing Then
                result = ""
            Else
                Dim current As XmlNode = node
                ' The loop also stops at the last node that still has a further step. The key
                ' lookup then runs on that node, even though no name matched.
                Do Until ProjectInvoker.NavigateCondition(current) Is Nothing
                    Dim selector As String = nodeName
                    If TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6549), ConditionFactory.NavigateCondition(42884) <> 0) = ConditionFactory.NavigateCondition(42888) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6572), ConditionFactory.NavigateCondition(42892) <> 0) = ConditionFactory.NavigateCondition(42896) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6597), ConditionFactory.NavigateCondition(42900) <> 0) = ConditionFactory.NavigateCondition(42904) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6636), ConditionFactory.NavigateCondition(42908) <> 0) = ConditionFactory.NavigateCondition(42912) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6701), ConditionFactory.NavigateCondition(42916) <> 0) = ConditionFactory.NavigateCondition(42920) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6726), ConditionFactory.NavigateCondition(42924) <> 0) = ConditionFactory.NavigateCondition(42928) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6773), ConditionFactory.NavigateCondition(42932) <> 0) = ConditionFactory.NavigateCondition(42936) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6824), ConditionFactory.NavigateCondition(42940) <> 0) = ConditionFactory.NavigateCondition(42944) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6893), ConditionFactory.NavigateCondition(42948) <> 0) = ConditionFactory.NavigateCondition(42952) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6926), ConditionFactory.NavigateCondition(42956) <> 0) = ConditionFactory.NavigateCondition(42960) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6983), ConditionFactory.NavigateCondition(42964) <> 0) = ConditionFactory.NavigateCondition(42968) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(7012), ConditionFactory.NavigateCondition(42972) <> 0) = ConditionFactory.NavigateCondition(42976) Then
                        Exit Do
                    End If
                    ' current and nodeName advance together, so the name tested on the next pass
                    ' always belongs to the node the lookup would use.
                    current = ProjectInvoker.NavigateCondition(current)
                    nodeName = StreamDictionary.NavigateCondition(current)
                Loop
                ' The same child is looked up twice with the same key. The first lookup only
                ' chooses between its text and an empty string.
                If PartitionType.NavigateCondition(current, QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(7021), key)) IsNot Nothing Then
                    result = PcitureService.NavigateCondition(PartitionType.NavigateCondition(current, QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(7021), key)))
                Else
                    result = ""
                End If
            End If
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(42980), ConditionFactory.NavigateCondition(42984) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Runs the same upward walk as the node-and-key overload but tests only eleven names, without
    ''' the TreeNodeSerializer(7012) entry. It returns the name of the node where the walk stopped
    ''' instead of a child's text.
    ''' </summary>
    Public Function PublishConnection(ByVal node As XmlNode) As String
        If node Is Nothing Then Return ""
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        Dim nodeName As String = Nothing
        If AssemblySet.eo Then
            If ProjectInvoker.NavigateCondition(node) Is Nothing Then
                result = ""
            Else
                Dim current As XmlNode = node
                Do Until ProjectInvoker.NavigateCondition(current) Is Nothing
                    Dim selector As String = nodeName
                    If TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6549), ConditionFactory.NavigateCondition(42992) <> 0) = ConditionFactory.NavigateCondition(42996) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6572), ConditionFactory.NavigateCondition(43000) <> 0) = ConditionFactory.NavigateCondition(43004) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6597), ConditionFactory.NavigateCondition(43008) <> 0) = ConditionFactory.NavigateCondition(43012) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6636), ConditionFactory.NavigateCondition(43016) <> 0) = ConditionFactory.NavigateCondition(43020) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6701), ConditionFactory.NavigateCondition(43024) <> 0) = ConditionFactory.NavigateCondition(43028) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6726), ConditionFactory.NavigateCondition(43032) <> 0) = ConditionFactory.NavigateCondition(43036) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6773), ConditionFactory.NavigateCondition(43040) <> 0) = ConditionFactory.NavigateCondition(43044) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6824), ConditionFactory.NavigateCondition(43048) <> 0) = ConditionFactory.NavigateCondition(43052) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6893), ConditionFactory.NavigateCondition(43056) <> 0) = ConditionFactory.NavigateCondition(43060) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6926), ConditionFactory.NavigateCondition(43064) <> 0) = ConditionFactory.NavigateCondition(43068) _
                        OrElse TemplateQueue.NavigateCondition(selector, TreeNodeSerializer.NavigateCondition(6983), ConditionFactory.NavigateCondition(43072) <> 0) = ConditionFactory.NavigateCondition(43076) Then
                        Exit Do
                    End If
                    current = ProjectInvoker.NavigateCondition(current)
                    nodeName = StreamDictionary.NavigateCondition(current)
                Loop
                ' The result is Nothing if the very first test, made against Nothing, succeeds.
                ' Otherwise, it is the name of the last node reached.
                result = nodeName
            End If
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(43080), ConditionFactory.NavigateCondition(43084) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Reads two levels down, and at each level tries a StreamInvoker key first and a
    ''' TreeNodeSerializer key second. The first non-null node found wins.
    ''' </summary>
    Public Function ShowPath(ByVal node As XmlNode) As String
        If node Is Nothing Then Return ""
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        If AssemblySet.eo Then
            Dim value As String = ""
            Dim outerNode As XmlNode = PartitionType.NavigateCondition(node, StreamInvoker.acv(ConditionFactory.NavigateCondition(43088), ConditionFactory.NavigateCondition(43092) <> 0))
            If outerNode Is Nothing Then outerNode = PartitionType.NavigateCondition(node, TreeNodeSerializer.NavigateCondition(7028))
            If outerNode IsNot Nothing Then
                Dim valueNode As XmlNode = PartitionType.NavigateCondition(outerNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(43096), ConditionFactory.NavigateCondition(43100) <> 0))
                If valueNode Is Nothing Then valueNode = PartitionType.NavigateCondition(outerNode, TreeNodeSerializer.NavigateCondition(7093))
                If valueNode IsNot Nothing Then value = PcitureService.NavigateCondition(valueNode)
            End If
            result = value
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(43104), ConditionFactory.NavigateCondition(43108) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Returns the text of the single child under one TreeNodeSerializer key, or an empty string
    ''' when that child is absent.
    ''' </summary>
    Public Function DisconnectTextFile(ByVal node As XmlNode) As String
        If node Is Nothing Then Return ""
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        If AssemblySet.eo Then
            Dim value As String = ""
            Dim valueNode As XmlNode = PartitionType.NavigateCondition(node, TreeNodeSerializer.NavigateCondition(7146))
            If valueNode IsNot Nothing Then value = PcitureService.NavigateCondition(valueNode)
            result = value
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(43112), ConditionFactory.NavigateCondition(43116) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Collects the text of every node that PageLoader returns under one child of node. The list
    ''' comes from ComponentDesigner on every path, including null input and the fallback.
    ''' </summary>
    Public Function GetValueList(ByVal node As XmlNode) As List(Of String)
        ' A null node gets a list from ComponentDesigner before the flag check, so callers receive
        ' a list rather than Nothing on this path.
        If node Is Nothing Then Return ComponentDesigner.NavigateCondition()
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As List(Of String)
        If AssemblySet.eo Then
            Dim values As List(Of String) = ComponentDesigner.NavigateCondition()
            Dim listNode As XmlNode = PartitionType.NavigateCondition(node, TreeNodeSerializer.NavigateCondition(7179))
            If listNode IsNot Nothing Then
                Dim itemNodes As XmlNodeList = PageLoader.NavigateCondition(listNode, TreeNodeSerializer.NavigateCondition(7226))
                For Each itemNode As XmlNode In itemNodes
                    ' Texts reach DatabaseLoader in the order PageLoader lists the nodes. A
                    ' missing list child leaves the list as ComponentDesigner returned it.
                    DatabaseLoader.NavigateCondition(values, PcitureService.NavigateCondition(itemNode))
                Next
            End If
            result = values
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = ComponentDesigner.NavigateCondition()
        End If
        Return result
    End Function
    ''' <summary>
    ''' Tries three keys for the outer node and two for the value node, always in the order written.
    ''' Reordering the lookups changes which child wins when several exist.
    ''' </summary>
    Public Function RebuildLine(ByVal node As XmlNode) As String
        If node Is Nothing Then Return ""
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        If AssemblySet.eo Then
            Dim value As String = ""
            Dim outerNode As XmlNode = PartitionType.NavigateCondition(node, StreamInvoker.acv(ConditionFactory.NavigateCondition(43120), ConditionFactory.NavigateCondition(43124) <> 0))
            If outerNode Is Nothing Then outerNode = PartitionType.NavigateCondition(node, TreeNodeSerializer.NavigateCondition(7261))
            If outerNode Is Nothing Then outerNode = PartitionType.NavigateCondition(node, TreeNodeSerializer.NavigateCondition(7280))
            If outerNode IsNot Nothing Then
                Dim valueNode As XmlNode = PartitionType.NavigateCondition(outerNode, StreamInvoker.acv(ConditionFactory.NavigateCondition(43128), ConditionFactory.NavigateCondition(43132) <> 0))
                If valueNode Is Nothing Then valueNode = PartitionType.NavigateCondition(outerNode, TreeNodeSerializer.NavigateCondition(7337))
                If valueNode IsNot Nothing Then value = PcitureService.NavigateCondition(valueNode)
            End If
            result = value
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(43136), ConditionFactory.NavigateCondition(43140) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Builds one string by passing value, a new piece and a separator to FormCollection for each
    ''' matching item. Which pieces are added depends on the name of the node that Form returns for
    ''' the item.
    ''' </summary>
    Public Function OpenPackage(ByVal node As XmlNode) As String
        If node Is Nothing Then Return ""
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        If AssemblySet.eo Then
            Dim value As String = ""
            Dim itemNodes As XmlNodeList = PageLoader.NavigateCondition(node, TreeNodeSerializer.NavigateCondition(7388))
            ' When PcitureEventArgs reports a particular ConditionFactory value for the list, the
            ' same PageLoader query with the same key runs again, and its list replaces the first.
            If PcitureEventArgs.NavigateCondition(itemNodes) = ConditionFactory.NavigateCondition(43144) Then itemNodes = PageLoader.NavigateCondition(node, TreeNodeSerializer.NavigateCondition(7388))
            For Each itemNode As XmlNode In itemNodes
                ' Items whose Form node is Nothing are skipped before any name is read.
                If Form.NavigateCondition(itemNode) Is Nothing Then Continue For
                Dim nodeName As String = StreamDictionary.NavigateCondition(Form.NavigateCondition(itemNode))
                ' For the first name, up to five children are read in a fixed order, each appended
                ' with either the 4436 or the 7574 separator string. Missing children are skipped
                ' without changing value.
                If TemplateQueue.NavigateCondition(nodeName, TreeNodeSerializer.NavigateCondition(7441), ConditionFactory.NavigateCondition(43148) <> 0) = ConditionFactory.NavigateCondition(43152) Then
                    If itemNode IsNot Nothing Then
                        If PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7454)) IsNot Nothing Then value = FormCollection.NavigateCondition(value, PcitureService.NavigateCondition(PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7454))), TreeNodeSerializer.NavigateCondition(4436))
                        If PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7517)) IsNot Nothing Then value = FormCollection.NavigateCondition(value, PcitureService.NavigateCondition(PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7517))), TreeNodeSerializer.NavigateCondition(7574))
                        If PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7581)) IsNot Nothing Then value = FormCollection.NavigateCondition(value, PcitureService.NavigateCondition(PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7581))), TreeNodeSerializer.NavigateCondition(4436))
                        If PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7642)) IsNot Nothing Then value = FormCollection.NavigateCondition(value, PcitureService.NavigateCondition(PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7642))), TreeNodeSerializer.NavigateCondition(4436))
                        If PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7695)) IsNot Nothing Then value = FormCollection.NavigateCondition(value, PcitureService.NavigateCondition(PartitionType.NavigateCondition(itemNode, TreeNodeSerializer.NavigateCondition(7695))), TreeNodeSerializer.NavigateCondition(7574))
                    End If
                ElseIf TemplateQueue.NavigateCondition(nodeName, TreeNodeSerializer.NavigateCondition(7758), ConditionFactory.NavigateCondition(43156) <> 0) = ConditionFactory.NavigateCondition(43160) Then
                    ' For either of the other two names, the text of the Form node itself is
                    ' appended with the 7574 separator. Items with any other name add nothing.
                    If itemNode IsNot Nothing Then value = FormCollection.NavigateCondition(value, PcitureService.NavigateCondition(Form.NavigateCondition(itemNode)), TreeNodeSerializer.NavigateCondition(7574))
                ElseIf TemplateQueue.NavigateCondition(nodeName, TreeNodeSerializer.NavigateCondition(7783), ConditionFactory.NavigateCondition(43164) <> 0) = ConditionFactory.NavigateCondition(43168) Then
                    If itemNode IsNot Nothing Then value = FormCollection.NavigateCondition(value, PcitureService.NavigateCondition(Form.NavigateCondition(itemNode)), TreeNodeSerializer.NavigateCondition(7574))
                End If
            Next
            ' value starts empty and grows only through FormCollection, so the output order
            ' follows the item order and then the child order above.
            result = value
        Else
            LineFactory.NavigateCondition(New ConditionContext())
            result = StreamInvoker.acv(ConditionFactory.NavigateCondition(43172), ConditionFactory.NavigateCondition(43176) <> 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Reports whether any point in points is within tolerance of (x, y). The FileSettings value of
    ''' x minus pathHeader and of y minus messageEnabled must both be below tolerance, which is read
    ''' through ConditionFactory.zw.
    ''' </summary>
    Public Function NavigateCondition(ByVal x As Double, ByVal y As Double, ByRef points As List(Of AspectContext)) As Boolean
        If Not AssemblySet.eo Then
            ClientEventArgs.NavigateCondition()
        End If
        Dim result As Boolean
        If AssemblySet.eo Then
            Dim tolerance As Double = ConditionFactory.zw(43616)
            Dim lastIndex As Integer
            ' When the Assistant result equals a ConditionFactory value, lastIndex is set to
            ' another ConditionFactory value instead of being derived from that result.
            If Assistant.NavigateCondition(points) <> ConditionFactory.NavigateCondition(43624) Then
                lastIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(43628)
            Else
                lastIndex = ConditionFactory.NavigateCondition(43632)
            End If
            For index As Integer = ConditionFactory.NavigateCondition(43636) To lastIndex Step ConditionFactory.NavigateCondition(43644)
                ' The y test runs only when the x test passes, so the y difference is never
                ' computed for a point whose x is too far off.
                If FileSettings.NavigateCondition(x - QueueCollection.NavigateCondition(points, index).pathHeader) < tolerance Then
                    If FileSettings.NavigateCondition(y - QueueCollection.NavigateCondition(points, index).messageEnabled) < tolerance Then
                        ' Returns on the first point that passes both tests, so later points are
                        ' not examined.
                        Return ConditionFactory.NavigateCondition(43640) <> 0
                    End If
                End If
            Next
            ' Reached only when no point passed both tests.
            result = ConditionFactory.NavigateCondition(43648) <> 0
        Else
            ' Fallback: no point is checked, and the result is a ConditionFactory value converted
            ' to Boolean.
            LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.NavigateCondition(43652) <> 0
        End If
        Return result
    End Function
End Module
