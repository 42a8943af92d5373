''' <summary>
''' Reads values out of XML nodes and documents, mostly by walking fixed child-name paths and
''' returning the text that ReferenceManager.ReduceProject extracts from the node found. The names
''' come from OptionsInfo.ReadText or VectorDesigner. All members except the list-filling Sub first
''' test Builder.fo, call DialogList.ReduceProject() when it is false, and test again; only if it is
''' still false do they call ContextManager.ReduceProject(New ToolboxSite()) and return a fallback.
''' The Sub branches on DialogList.ReduceProject()'s return value instead. A lookup returning
''' Nothing just skips that step and leaves the result at its empty default. Two string overloads
''' cut or split text around the VectorDesigner(8408) value, two methods climb ancestors until a
''' named stop node, and one searches a point list within a tolerance.
''' </summary>
Module TemplateDesigner

    ''' <summary>
    ''' Fills the two ByRef lists from two sibling groups under one module node of document,
    ''' creating a ServerSettings for each item that has the first value child and handing it to
    ''' FileSettings.ReduceProject with the matching list. When DialogList.ReduceProject() returns
    ''' False, both lists are left untouched and only ContextManager.ReduceProject(New
    ''' ToolboxSite()) runs.
    ''' </summary>
    Public Sub ReduceProject(ByRef firstList As List(Of ServerSettings), ByRef secondList As List(Of ServerSettings), document As Xml.XmlDocument)
        If DialogList.ReduceProject() Then
            Dim moduleNode As Xml.XmlNode
            Dim groupNode As Xml.XmlNode
            Dim itemNodes As Xml.XmlNodeList
            Dim itemNode As Xml.XmlNode
            Dim valueNode As Xml.XmlNode
            Dim firstSettings As ServerSettings
            Dim firstValues() As String
            Dim secondSettings As ServerSettings
            Dim secondValues() As String
            ' The module node is the single entry point: if it is Nothing, neither list receives
            ' anything. A missing first group below it does not stop the second group from being
            ' read.
            moduleNode = PageDictionary.ReduceProject(document, OptionsInfo.ReadText(SolutionSite.ReduceProject(46760), SolutionSite.ReduceProject(46764) <> 0))
            If moduleNode IsNot Nothing Then
                ' First group: each child item found under it can feed firstList.
                groupNode = PageDictionary.ReduceProject(moduleNode, OptionsInfo.ReadText(SolutionSite.ReduceProject(46768), SolutionSite.ReduceProject(46772) <> 0))
                If groupNode IsNot Nothing Then
                    itemNodes = ConnectionSite.ReduceProject(groupNode, OptionsInfo.ReadText(SolutionSite.ReduceProject(46776), SolutionSite.ReduceProject(46780) <> 0))
                    ' Items without the first value child are skipped entirely, so a
                    ' ServerSettings is added only when at least that slot can be filled.
                    For Each itemNode In itemNodes
                        valueNode = PageDictionary.ReduceProject(itemNode, OptionsInfo.ReadText(SolutionSite.ReduceProject(46784), SolutionSite.ReduceProject(46788) <> 0))
                        If valueNode IsNot Nothing Then
                            firstSettings = New ServerSettings
                            ' ReDim takes an upper bound, so passing the SolutionSite constant
                            ' minus one gives exactly that constant's number of slots; a constant
                            ' N yields slots 0 to N-1. Slots not assigned below stay Nothing.
                            ReDim firstValues(SolutionSite.ReduceProject(46792) - 1)
                            firstSettings.Values = firstValues
                            firstSettings.Values(SolutionSite.ReduceProject(46804)) = ReferenceManager.ReduceProject(valueNode)
                            ' valueNode is reused here for the optional second slot. If that child
                            ' is missing, the slot stays Nothing but the item is still added.
                            valueNode = PageDictionary.ReduceProject(itemNode, OptionsInfo.ReadText(SolutionSite.ReduceProject(46812), SolutionSite.ReduceProject(46816) <> 0))
                            If valueNode IsNot Nothing Then
                                firstSettings.Values(SolutionSite.ReduceProject(46828)) = ReferenceManager.ReduceProject(valueNode)
                            End If
                            ' Adding happens once per qualifying item, after both slots are set,
                            ' so FileSettings.ReduceProject receives the finished values.
                            FileSettings.ReduceProject(firstList, firstSettings)
                        End If
                    Next
                End If
                ' The second group mirrors the first loop with its own name and slot constants and
                ' feeds secondList. The two passes share nothing but moduleNode, so a missing
                ' first group does not block this one.
                groupNode = PageDictionary.ReduceProject(moduleNode, OptionsInfo.ReadText(SolutionSite.ReduceProject(46836), SolutionSite.ReduceProject(46840) <> 0))
                If groupNode IsNot Nothing Then
                    itemNodes = ConnectionSite.ReduceProject(groupNode, OptionsInfo.ReadText(SolutionSite.ReduceProject(46844), SolutionSite.ReduceProject(46848) <> 0))
                    For Each itemNode In itemNodes
                        valueNode = PageDictionary.ReduceProject(itemNode, OptionsInfo.ReadText(SolutionSite.ReduceProject(46852), SolutionSite.ReduceProject(46856) <> 0))
                        If valueNode IsNot Nothing Then
                            secondSettings = New ServerSettings
                            ReDim secondValues(SolutionSite.ReduceProject(46860) - 1)
                            secondSettings.Values = secondValues
                            secondSettings.Values(SolutionSite.ReduceProject(46872)) = ReferenceManager.ReduceProject(valueNode)
                            valueNode = PageDictionary.ReduceProject(itemNode, OptionsInfo.ReadText(SolutionSite.ReduceProject(46880), SolutionSite.ReduceProject(46884) <> 0))
                            If valueNode IsNot Nothing Then
                                secondSettings.Values(SolutionSite.ReduceProject(46896)) = ReferenceManager.ReduceProject(valueNode)
                            End If
                            FileSettings.ReduceProject(secondList, secondSettings)
                        End If
                    Next
                End If
            End If
        Else
            ' Failure path for this Sub: neither list is changed.
            ContextManager.ReduceProject(New ToolboxSite())
        End If
    End Sub

    ''' <summary>
    ''' Counts occurrences of the VectorDesigner(8408) value position by position in text. Above a
    ''' SolutionSite threshold, it cuts text at the last occurrence found by a backward scan;
    ''' otherwise text comes back unchanged.
    ''' </summary>
    Public Function ReduceProject(text As String) As String
        If Not Builder.fo Then DialogList.ReduceProject()
        Dim count, index, length As Integer
        Dim part As String
        If Builder.fo Then
            count = SolutionSite.ReduceProject(46904)
            ' length comes from TemplateStack.ReduceProject(text) and bounds both scans.
            length = TemplateStack.ReduceProject(text)
            ' Forward pass: each position's piece, taken by BookmarkLoader and passed through
            ' ConditionSite, is compared with the VectorDesigner(8408) value, and each match
            ' raises count by the SolutionSite step.
            For index = SolutionSite.ReduceProject(46908) To length - SolutionSite.ReduceProject(46912) Step SolutionSite.ReduceProject(46928)
                If DomainManager.ReduceProject(ConditionSite.ReduceProject(BookmarkLoader.ReduceProject(text, index)), VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(46916) <> 0) = SolutionSite.ReduceProject(46920) Then count += SolutionSite.ReduceProject(46924)
            Next
            ' Too few occurrences means there is nothing to cut, so the original string is
            ' returned as is, including when text contains none.
            If count <= SolutionSite.ReduceProject(46932) Then Return text
            ' The backward pass starts at length, so the first match it meets is the last
            ' occurrence in text. TextFileSerializer supplies the piece compared at each index.
            For index = length To SolutionSite.ReduceProject(46956) Step SolutionSite.ReduceProject(46952)
                part = TextFileSerializer.ReduceProject(text, index, SolutionSite.ReduceProject(46936))
                If DomainManager.ReduceProject(part, VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(46940) <> 0) = SolutionSite.ReduceProject(46944) Then
                    ' The result is built by BitmapEditor.ReduceProject from text and the match
                    ' index minus a SolutionSite offset.
                    Return BitmapEditor.ReduceProject(text, index - SolutionSite.ReduceProject(46948))
                End If
            Next
            ' Reached only when the count exceeded the threshold but the backward scan met no
            ' match; the result is then empty rather than text.
            Return ""
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(46960), SolutionSite.ReduceProject(46964) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Returns the last one or two pieces of text split on the VectorDesigner(8408) value, rebuilt
    ''' with that value. The separator argument only gates an early return through
    ''' ContextCollection.ReduceProject and is not used for the split.
    ''' </summary>
    Public Function ReduceProject(text As String, separator As String) As String
        If Not Builder.fo Then DialogList.ReduceProject()
        Dim emptyResult, spare As String
        If Builder.fo Then
            spare = ""
            emptyResult = ""
            ' Empty text short-circuits to the empty result before any splitting.
            If DomainManager.ReduceProject(text, "", SolutionSite.ReduceProject(46968) <> 0) = SolutionSite.ReduceProject(46972) Then Return emptyResult
            ' When ContextCollection.ReduceProject accepts separator, text is returned whole.
            If ContextCollection.ReduceProject(separator) Then Return text
            Try
                ' The split options come from casting a SolutionSite constant to
                ' StringSplitOptions, so whether empty pieces are kept depends on that value.
                Dim parts() As String = FunctionSettings.ReduceProject(text, TextFileAttribute.ReduceProject(VectorDesigner.ReduceProject(8408)), CType(SolutionSite.ReduceProject(46976), StringSplitOptions))
                Dim count As Integer = parts.Length
                ' Either of two piece counts selects the two-piece form: AddinHelper joins the
                ' value, the piece at one offset from the end, the value again, and the piece at
                ' another offset. Any other count keeps a single trailing piece through
                ' NodeSerializer.
                If count = SolutionSite.ReduceProject(46980) Or count = SolutionSite.ReduceProject(46984) Then
                    Return AddinHelper.ReduceProject(VectorDesigner.ReduceProject(8408), parts(count - SolutionSite.ReduceProject(46988)), VectorDesigner.ReduceProject(8408), parts(count - SolutionSite.ReduceProject(46992)))
                Else
                    ' If the offset index falls outside parts, the exception is caught below and
                    ' text is returned unchanged.
                    Return NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(8408), parts(count - SolutionSite.ReduceProject(46996)))
                End If
            Catch ex As Exception
                ' Any exception during splitting or rebuilding yields the input unchanged instead
                ' of propagating.
                Return text
            End Try
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47000), SolutionSite.ReduceProject(47004) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Builds a text value for node from up to three sources in priority order. First a direct
    ''' child; then, when node's name matches, a combination with a child reached through
    ''' CommandToken. Only if the result is still empty does it fall back to two other children
    ''' combined by a set of rules.
    ''' </summary>
    Public Function ReduceProject(node As Xml.XmlNode) As String
        If node Is Nothing Then Return ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As String = ""
            ' The starting result is the first named child's text, or empty when that child is
            ' missing.
            Dim child As Xml.XmlNode = PageDictionary.ReduceProject(node, OptionsInfo.ReadText(SolutionSite.ReduceProject(47008), SolutionSite.ReduceProject(47012) <> 0))
            If child IsNot Nothing Then result = ReferenceManager.ReduceProject(child)
            ' The name that MenuItemDictionary gives for node decides whether the CommandToken
            ' route is tried at all; other nodes keep the direct child's text.
            If DomainManager.ReduceProject(MenuItemDictionary.ReduceProject(node), OptionsInfo.ReadText(SolutionSite.ReduceProject(47016), SolutionSite.ReduceProject(47020) <> 0), SolutionSite.ReduceProject(47024) <> 0) = SolutionSite.ReduceProject(47028) Then
                ' CommandToken.ReduceProject is applied twice in a row, so the child is looked up
                ' two CommandToken steps away from node. Either step returning Nothing ends this
                ' route with result unchanged.
                child = CommandToken.ReduceProject(CommandToken.ReduceProject(node))
                If child IsNot Nothing Then
                    child = PageDictionary.ReduceProject(child, OptionsInfo.ReadText(SolutionSite.ReduceProject(47032), SolutionSite.ReduceProject(47036) <> 0))
                    If child IsNot Nothing Then
                        ' combined is built by ControlInvoker from the current result and the
                        ' remote child's text, with an empty third argument.
                        Dim combined As String = ControlInvoker.ReduceProject(result, ReferenceManager.ReduceProject(child), "")
                        ' If either the BitmapEditor piece of combined or the SelectionInvoker
                        ' piece of the remote text compares with the VectorDesigner(8408) value as
                        ' the constant, NodeSerializer joins the two directly. Otherwise
                        ' AssemblyAttribute puts that value between them. VB's Or evaluates both
                        ' comparisons every time.
                        If DomainManager.ReduceProject(BitmapEditor.ReduceProject(combined, SolutionSite.ReduceProject(47040)), VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(47044) <> 0) = SolutionSite.ReduceProject(47048) Or DomainManager.ReduceProject(SelectionInvoker.ReduceProject(ReferenceManager.ReduceProject(child), SolutionSite.ReduceProject(47052)), VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(47056) <> 0) = SolutionSite.ReduceProject(47060) Then
                            result = NodeSerializer.ReduceProject(ReferenceManager.ReduceProject(child), combined)
                        Else
                            result = AssemblyAttribute.ReduceProject(ReferenceManager.ReduceProject(child), VectorDesigner.ReduceProject(8408), combined)
                        End If
                    End If
                End If
            End If
            ' Fallback block, reached only when every step above left result empty.
            If DomainManager.ReduceProject(result, "", SolutionSite.ReduceProject(47064) <> 0) = SolutionSite.ReduceProject(47068) Then
                ' result is reset to this child's text when the child exists, so the branches
                ' below can build on it.
                child = PageDictionary.ReduceProject(node, OptionsInfo.ReadText(SolutionSite.ReduceProject(47072), SolutionSite.ReduceProject(47076) <> 0))
                If child IsNot Nothing Then result = ReferenceManager.ReduceProject(child)
                child = PageDictionary.ReduceProject(node, OptionsInfo.ReadText(SolutionSite.ReduceProject(47080), SolutionSite.ReduceProject(47084) <> 0))
                If child IsNot Nothing Then
                    ' When the BitmapEditor piece of the second child's text matches the
                    ' VectorDesigner(8408) value, NodeSerializer appends that text to result with
                    ' no separator.
                    If DomainManager.ReduceProject(BitmapEditor.ReduceProject(ReferenceManager.ReduceProject(child), SolutionSite.ReduceProject(47088)), VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(47092) <> 0) = SolutionSite.ReduceProject(47096) Then
                        result = NodeSerializer.ReduceProject(result, ReferenceManager.ReduceProject(child))
                    ElseIf GroupToken.ReduceProject(StoreSettings.ReduceProject(ReferenceManager.ReduceProject(child), ChrW(SolutionSite.ReduceProject(47100)))) >= SolutionSite.ReadDouble(47104) Then
                        result = ReferenceManager.ReduceProject(child)
                    ElseIf DomainManager.ReduceProject(result, "", SolutionSite.ReduceProject(47112) <> 0) <> SolutionSite.ReduceProject(47116) Then
                        result = AssemblyAttribute.ReduceProject(result, VectorDesigner.ReduceProject(8408), ReferenceManager.ReduceProject(child))
                    Else
                        result = ReferenceManager.ReduceProject(child)
                    End If
                End If
            End If
            ' Still empty when none of the looked-up children exist.
            Return result
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47120), SolutionSite.ReduceProject(47124) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Returns the text of a grandchild reached through two fixed names; a missing node at either
    ''' level gives an empty string.
    ''' </summary>
    Public Function OrderBookmark(node As Xml.XmlNode) As String
        If node Is Nothing Then Return ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As String = ""
            Dim child As Xml.XmlNode = PageDictionary.ReduceProject(node, OptionsInfo.ReadText(SolutionSite.ReduceProject(47128), SolutionSite.ReduceProject(47132) <> 0))
            If child IsNot Nothing Then
                child = PageDictionary.ReduceProject(child, OptionsInfo.ReadText(SolutionSite.ReduceProject(47136), SolutionSite.ReduceProject(47140) <> 0))
                If child IsNot Nothing Then result = ReferenceManager.ReduceProject(child)
            End If
            Return result
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47144), SolutionSite.ReduceProject(47148) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Reads a leaf's text through one of two paths: three named levels when the first child
    ''' exists, otherwise a two-level alternative starting again from node.
    ''' </summary>
    Public Function UnregisterProject(node As Xml.XmlNode) As String
        If node Is Nothing Then Return ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As String = ""
            Dim child As Xml.XmlNode = PageDictionary.ReduceProject(node, OptionsInfo.ReadText(SolutionSite.ReduceProject(47152), SolutionSite.ReduceProject(47156) <> 0))
            ' The path is chosen only by whether the first child exists. If it exists but a deeper
            ' level is missing, the alternative path is not tried and the result is empty.
            If child IsNot Nothing Then
                child = PageDictionary.ReduceProject(child, OptionsInfo.ReadText(SolutionSite.ReduceProject(47160), SolutionSite.ReduceProject(47164) <> 0))
                If child IsNot Nothing Then
                    Dim leaf As Xml.XmlNode = PageDictionary.ReduceProject(child, OptionsInfo.ReadText(SolutionSite.ReduceProject(47168), SolutionSite.ReduceProject(47172) <> 0))
                    If leaf IsNot Nothing Then
                        result = ReferenceManager.ReduceProject(leaf)
                    End If
                End If
            Else
                child = PageDictionary.ReduceProject(node, OptionsInfo.ReadText(SolutionSite.ReduceProject(47176), SolutionSite.ReduceProject(47180) <> 0))
                If child IsNot Nothing Then
                    Dim leaf As Xml.XmlNode = PageDictionary.ReduceProject(child, OptionsInfo.ReadText(SolutionSite.ReduceProject(47184), SolutionSite.ReduceProject(47188) <> 0))
                    If leaf IsNot Nothing Then
                        result = ReferenceManager.ReduceProject(leaf)
                    End If
                End If
            End If
            Return result
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47192), SolutionSite.ReduceProject(47196) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Climbs from node through CommandToken.ReduceProject until the current name matches one of
    ''' twelve VectorDesigner stop names or no further step exists. It then returns the text of the
    ''' child whose name is NodeSerializer's join of VectorDesigner(11655) and key.
    ''' </summary>
    Public Function ReduceProject(node As Xml.XmlNode, key As String) As String
        If node Is Nothing Then Return ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As String = ""
            Dim found As Boolean = SolutionSite.ReduceProject(47200) <> 0
            ' A node with no CommandToken step yields empty before any climbing.
            If CommandToken.ReduceProject(node) Is Nothing Then
                Return ""
            Else
                Dim current As Xml.XmlNode = node
                Dim name As String = Nothing
                ' name starts as Nothing, so the first pass compares Nothing against every stop
                ' name. Whether that stops the climb on node itself depends on how
                ' DomainManager.ReduceProject treats Nothing.
                Do While CommandToken.ReduceProject(current) IsNot Nothing
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11183), SolutionSite.ReduceProject(47204) <> 0) = SolutionSite.ReduceProject(47208) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11206), SolutionSite.ReduceProject(47212) <> 0) = SolutionSite.ReduceProject(47216) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11231), SolutionSite.ReduceProject(47220) <> 0) = SolutionSite.ReduceProject(47224) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11270), SolutionSite.ReduceProject(47228) <> 0) = SolutionSite.ReduceProject(47232) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11335), SolutionSite.ReduceProject(47236) <> 0) = SolutionSite.ReduceProject(47240) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11360), SolutionSite.ReduceProject(47244) <> 0) = SolutionSite.ReduceProject(47248) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11407), SolutionSite.ReduceProject(47252) <> 0) = SolutionSite.ReduceProject(47256) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11458), SolutionSite.ReduceProject(47260) <> 0) = SolutionSite.ReduceProject(47264) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11527), SolutionSite.ReduceProject(47268) <> 0) = SolutionSite.ReduceProject(47272) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11560), SolutionSite.ReduceProject(47276) <> 0) = SolutionSite.ReduceProject(47280) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11617), SolutionSite.ReduceProject(47284) <> 0) = SolutionSite.ReduceProject(47288) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11646), SolutionSite.ReduceProject(47292) <> 0) = SolutionSite.ReduceProject(47296) Then Exit Do
                    ' current and name advance together, so after the first step name always
                    ' belongs to current. The loop also ends once current has no further
                    ' CommandToken step.
                    current = CommandToken.ReduceProject(current)
                    name = MenuItemDictionary.ReduceProject(current)
                Loop
                ' The composed child name is built and looked up twice, once to test for the child
                ' and once to read it.
                If PageDictionary.ReduceProject(current, NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(11655), key)) IsNot Nothing Then
                    Return ReferenceManager.ReduceProject(PageDictionary.ReduceProject(current, NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(11655), key)))
                Else
                    Return ""
                End If
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47300), SolutionSite.ReduceProject(47304) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Climbs the same way as the key overload but with eleven stop names, lacking
    ''' VectorDesigner(11646). It returns the name where the climb stopped instead of reading a
    ''' child.
    ''' </summary>
    Public Function DisposeAspect(node As Xml.XmlNode) As String
        If node Is Nothing Then Return ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As String = ""
            Dim found As Boolean = SolutionSite.ReduceProject(47308) <> 0
            If CommandToken.ReduceProject(node) Is Nothing Then
                Return ""
            Else
                Dim current As Xml.XmlNode = node
                Dim name As String = Nothing
                Do While CommandToken.ReduceProject(current) IsNot Nothing
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11183), SolutionSite.ReduceProject(47312) <> 0) = SolutionSite.ReduceProject(47316) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11206), SolutionSite.ReduceProject(47320) <> 0) = SolutionSite.ReduceProject(47324) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11231), SolutionSite.ReduceProject(47328) <> 0) = SolutionSite.ReduceProject(47332) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11270), SolutionSite.ReduceProject(47336) <> 0) = SolutionSite.ReduceProject(47340) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11335), SolutionSite.ReduceProject(47344) <> 0) = SolutionSite.ReduceProject(47348) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11360), SolutionSite.ReduceProject(47352) <> 0) = SolutionSite.ReduceProject(47356) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11407), SolutionSite.ReduceProject(47360) <> 0) = SolutionSite.ReduceProject(47364) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11458), SolutionSite.ReduceProject(47368) <> 0) = SolutionSite.ReduceProject(47372) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11527), SolutionSite.ReduceProject(47376) <> 0) = SolutionSite.ReduceProject(47380) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11560), SolutionSite.ReduceProject(47384) <> 0) = SolutionSite.ReduceProject(47388) Then Exit Do
                    If DomainManager.ReduceProject(name, VectorDesigner.ReduceProject(11617), SolutionSite.ReduceProject(47392) <> 0) = SolutionSite.ReduceProject(47396) Then Exit Do
                    current = CommandToken.ReduceProject(current)
                    name = MenuItemDictionary.ReduceProject(current)
                Loop
                ' If the loop ends on its first pass, name is still Nothing, so callers can
                ' receive Nothing rather than an empty string.
                Return name
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47400), SolutionSite.ReduceProject(47404) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Reads a leaf through two levels. Each level tries an OptionsInfo.ReadText name first and a
    ''' VectorDesigner name only if that returns Nothing, so either naming satisfies the lookup.
    ''' </summary>
    Public Function CloneMemory(node As Xml.XmlNode) As String
        If node Is Nothing Then Return ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As String = ""
            Dim child As Xml.XmlNode = PageDictionary.ReduceProject(node, OptionsInfo.ReadText(SolutionSite.ReduceProject(47408), SolutionSite.ReduceProject(47412) <> 0))
            If child Is Nothing Then child = PageDictionary.ReduceProject(node, VectorDesigner.ReduceProject(11662))
            If child IsNot Nothing Then
                Dim leaf As Xml.XmlNode = PageDictionary.ReduceProject(child, OptionsInfo.ReadText(SolutionSite.ReduceProject(47416), SolutionSite.ReduceProject(47420) <> 0))
                If leaf Is Nothing Then leaf = PageDictionary.ReduceProject(child, VectorDesigner.ReduceProject(11727))
                If leaf IsNot Nothing Then result = ReferenceManager.ReduceProject(leaf)
            End If
            Return result
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47424), SolutionSite.ReduceProject(47428) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Returns the text of the single child named by VectorDesigner(11780), or empty when it is
    ''' absent.
    ''' </summary>
    Public Function FreeReference(node As Xml.XmlNode) As String
        If node Is Nothing Then Return ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As String = ""
            Dim child As Xml.XmlNode = PageDictionary.ReduceProject(node, VectorDesigner.ReduceProject(11780))
            If child IsNot Nothing Then result = ReferenceManager.ReduceProject(child)
            Return result
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47432), SolutionSite.ReduceProject(47436) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Gathers the text of each item under a named container, adding it through
    ''' ConnectionQueue.ReduceProject in the order ConnectionSite.ReduceProject returns the items.
    ''' </summary>
    Public Function CollectVariables(node As Xml.XmlNode) As List(Of String)
        ' A null node, a missing container and the failure path all return whatever
        ' AddinAttribute.ReduceProject gives, the same source that starts a normal result.
        If node Is Nothing Then Return AddinAttribute.ReduceProject()
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As List(Of String) = AddinAttribute.ReduceProject()
            Dim items As Xml.XmlNodeList
            Dim container As Xml.XmlNode = PageDictionary.ReduceProject(node, VectorDesigner.ReduceProject(11813))
            If container IsNot Nothing Then
                items = ConnectionSite.ReduceProject(container, VectorDesigner.ReduceProject(11860))
                For Each item As Xml.XmlNode In items
                    ConnectionQueue.ReduceProject(result, ReferenceManager.ReduceProject(item))
                Next
            End If
            Return result
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return AddinAttribute.ReduceProject()
        End If
    End Function

    ''' <summary>
    ''' Works like CloneMemory but tries three candidate names for the first level and two for the
    ''' leaf, each only when the previous lookup returned Nothing.
    ''' </summary>
    Public Function UncheckView(node As Xml.XmlNode) As String
        If node Is Nothing Then Return ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As String = ""
            Dim child As Xml.XmlNode = PageDictionary.ReduceProject(node, OptionsInfo.ReadText(SolutionSite.ReduceProject(47440), SolutionSite.ReduceProject(47444) <> 0))
            If child Is Nothing Then child = PageDictionary.ReduceProject(node, VectorDesigner.ReduceProject(11895))
            If child Is Nothing Then child = PageDictionary.ReduceProject(node, VectorDesigner.ReduceProject(11914))
            If child IsNot Nothing Then
                Dim leaf As Xml.XmlNode = PageDictionary.ReduceProject(child, OptionsInfo.ReadText(SolutionSite.ReduceProject(47448), SolutionSite.ReduceProject(47452) <> 0))
                If leaf Is Nothing Then leaf = PageDictionary.ReduceProject(child, VectorDesigner.ReduceProject(11971))
                If leaf IsNot Nothing Then result = ReferenceManager.ReduceProject(leaf)
            End If
            Return result
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47456), SolutionSite.ReduceProject(47460) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Concatenates texts from entries under node, choosing what to append by the name of each
    ''' entry's VectorProvider node. For one kind, up to five named children are appended; for two
    ''' other kinds, the VectorProvider node's own text is appended.
    ''' </summary>
    Public Function FindPackage(node As Xml.XmlNode) As String
        If node Is Nothing Then Return ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim result As String = ""
            Dim allNodes As Xml.XmlNodeList = ConnectionSite.ReduceProject(node, VectorDesigner.ReduceProject(12022))
            Dim entries As Xml.XmlNodeList = ConnectionSite.ReduceProject(node, VectorDesigner.ReduceProject(12022))
            If BuilderCollection.ReduceProject(entries) = SolutionSite.ReduceProject(47464) Then
                entries = ConnectionSite.ReduceProject(node, VectorDesigner.ReduceProject(12022))
            End If
            Dim entry As Xml.XmlNode
            Dim kind As String
            For Each entry In entries
                ' Entries without a VectorProvider node are skipped before kind is read, so kind
                ' is never taken from Nothing.
                If VectorProvider.ReduceProject(entry) Is Nothing Then Continue For
                kind = MenuItemDictionary.ReduceProject(VectorProvider.ReduceProject(entry))
                If DomainManager.ReduceProject(kind, VectorDesigner.ReduceProject(12075), SolutionSite.ReduceProject(47468) <> 0) = SolutionSite.ReduceProject(47472) Then
                    If entry IsNot Nothing Then
                        ' Each of the five children is optional and checked on its own, so missing
                        ' ones add nothing. The third argument to AssemblyAttribute is
                        ' VectorDesigner(1) or VectorDesigner(12208), depending on the child.
                        If PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12088)) IsNot Nothing Then result = AssemblyAttribute.ReduceProject(result, ReferenceManager.ReduceProject(PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12088))), VectorDesigner.ReduceProject(1))
                        If PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12151)) IsNot Nothing Then result = AssemblyAttribute.ReduceProject(result, ReferenceManager.ReduceProject(PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12151))), VectorDesigner.ReduceProject(12208))
                        If PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12215)) IsNot Nothing Then result = AssemblyAttribute.ReduceProject(result, ReferenceManager.ReduceProject(PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12215))), VectorDesigner.ReduceProject(1))
                        If PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12276)) IsNot Nothing Then result = AssemblyAttribute.ReduceProject(result, ReferenceManager.ReduceProject(PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12276))), VectorDesigner.ReduceProject(1))
                        If PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12329)) IsNot Nothing Then result = AssemblyAttribute.ReduceProject(result, ReferenceManager.ReduceProject(PageDictionary.ReduceProject(entry, VectorDesigner.ReduceProject(12329))), VectorDesigner.ReduceProject(12208))
                    End If
                ElseIf DomainManager.ReduceProject(kind, VectorDesigner.ReduceProject(12392), SolutionSite.ReduceProject(47476) <> 0) = SolutionSite.ReduceProject(47480) Then
                    ' These two kinds append identically, with VectorDesigner(12208) as the third
                    ' argument.
                    If entry IsNot Nothing Then result = AssemblyAttribute.ReduceProject(result, ReferenceManager.ReduceProject(VectorProvider.ReduceProject(entry)), VectorDesigner.ReduceProject(12208))
                ElseIf DomainManager.ReduceProject(kind, VectorDesigner.ReduceProject(12417), SolutionSite.ReduceProject(47484) <> 0) = SolutionSite.ReduceProject(47488) Then
                    If entry IsNot Nothing Then result = AssemblyAttribute.ReduceProject(result, ReferenceManager.ReduceProject(VectorProvider.ReduceProject(entry)), VectorDesigner.ReduceProject(12208))
                End If
            Next
            Return result
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return OptionsInfo.ReadText(SolutionSite.ReduceProject(47492), SolutionSite.ReduceProject(47496) <> 0)
        End If
    End Function

    ''' <summary>
    ''' Tells whether points holds an entry whose lockInitialized and windowCollection fields each
    ''' lie within epsilon of first and second. Closeness is judged by
    ''' EditorSerializer.ReduceProject applied to each difference, and the first such entry ends the
    ''' search.
    ''' </summary>
    Public Function ReduceProject(first As Double, second As Double, ByRef points As List(Of FormSerializer)) As Boolean
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim epsilon As Double = SolutionSite.ReadDouble(47936)
            Dim index, last As Integer
            ' last is MenuItemTable's count minus an offset. When the count equals the compared
            ' constant, a fixed SolutionSite value is used instead of the subtraction.
            last = If(MenuItemTable.ReduceProject(points) <> SolutionSite.ReduceProject(47944), MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(47948), SolutionSite.ReduceProject(47952))
            For index = SolutionSite.ReduceProject(47956) To last Step SolutionSite.ReduceProject(47964)
                ' Both coordinates must pass, and the second test runs only when the first one
                ' does.
                If EditorSerializer.ReduceProject(first - AssistantEventArgs.ReduceProject(points, index).lockInitialized) < epsilon Then
                    If EditorSerializer.ReduceProject(second - AssistantEventArgs.ReduceProject(points, index).windowCollection) < epsilon Then Return SolutionSite.ReduceProject(47960) <> 0
                End If
            Next
            ' No entry matched within epsilon on both coordinates.
            Return SolutionSite.ReduceProject(47968) <> 0
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            ' The failure path returns a constant Boolean without searching points.
            Return SolutionSite.ReduceProject(47972) <> 0
        End If
    End Function

End Module
