' Reads values out of XML nodes and strings, and every public routine first checks a gate. Most
' routines call Connection.BatchBuildCommand when NetworkToken.cp is false and then test cp again;
' the first Sub uses the return value of that call instead. When the gate stays closed, the
' routine shows a frmRegistration dialog modally and returns a fallback: ConfigStream.ys(63,
' True), an empty list, -1 or True. Lookups select child nodes by paths taken from ConfigStream.ys
' and SolutionStream.BatchBuildCommand, and usually return a node's InnerText, or "" when a node
' is missing. Two routines walk up the ParentNode chain until a node's name matches one of a fixed
' set of names.
Imports DaldaTor

Namespace CyroLia.c
Module AspectDesigner
    ''' <summary>
    ''' Appends one MyLine per matching item to each of the two lists and never clears them, so
    ''' earlier contents are kept. Each MyLine gets a two-element Objec array: element 0 holds the
    ''' key text and element 1 the value text. Element 1 stays Nothing when the value node is
    ''' missing, and an item with no key node is skipped entirely.
    ''' </summary>
    Public Sub BatchBuildCommand(ByRef userData As List(Of MyLine), ByRef pathDisposed As List(Of MyLine), syncObjectSet As Xml.XmlDocument)
        ' Unlike the other routines, this one calls Connection.BatchBuildCommand on every call and
        ' branches on its Boolean result; it does not consult NetworkToken.cp.
        If Connection.BatchBuildCommand() Then
            Dim syncRoot As Xml.XmlNode = syncObjectSet.SelectSingleNode(ConfigStream.ys(59, False))
            ' When the root path is missing, both lists are left unchanged and no dialog is shown.
            If syncRoot IsNot Nothing Then
                Dim syncObject As Xml.XmlNode = syncRoot.SelectSingleNode(ConfigStream.ys(60, False))
                If syncObject IsNot Nothing Then
                    Dim operationModeList As Xml.XmlNodeList = syncObject.SelectNodes(ConfigStream.ys(3, False))
                    ' Items come from the ys(3) path, their key from ys(4) and their value from
                    ' ys(44), and they are collected into userData.
                    For Each item_0 As Xml.XmlNode In operationModeList
                        Dim child As Xml.XmlNode = item_0.SelectSingleNode(ConfigStream.ys(4, False))
                        If child IsNot Nothing Then
                            Dim L0 As New MyLine
                            L0.Objec = New String(1) {}
                            L0.Objec(0) = child.InnerText
                            child = item_0.SelectSingleNode(ConfigStream.ys(44, False))
                            If child IsNot Nothing Then L0.Objec(1) = child.InnerText
                            userData.Add(L0)
                        End If
                    Next
                End If
                ' The second section reuses the same item path ys(3) and key path ys(4), but reads
                ' its value from ys(62) and fills pathDisposed. It runs even when the first
                ' section found nothing.
                syncObject = syncRoot.SelectSingleNode(ConfigStream.ys(61, False))
                If syncObject IsNot Nothing Then
                    Dim operationModeList As Xml.XmlNodeList = syncObject.SelectNodes(ConfigStream.ys(3, False))
                    For Each item_0 As Xml.XmlNode In operationModeList
                        Dim child As Xml.XmlNode = item_0.SelectSingleNode(ConfigStream.ys(4, False))
                        If child IsNot Nothing Then
                            Dim L0 As New MyLine
                            L0.Objec = New String(1) {}
                            L0.Objec(0) = child.InnerText
                            child = item_0.SelectSingleNode(ConfigStream.ys(62, False))
                            If child IsNot Nothing Then L0.Objec(1) = child.InnerText
                            pathDisposed.Add(L0)
                        End If
                    Next
                End If
            End If
        Else
            ' On the failing branch the lists are not touched; the caller only gets the modal
            ' dialog.
            Dim B0 As New frmRegistration
            B0.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Trims a string back to just before its last separator character, where the separator is
    ''' SolutionStream.BatchBuildCommand(3768), but only when the separator occurs at least three
    ''' times. Example with separator s: "asbscsd" has three separators and becomes "asbsc", while
    ''' "asbsc" has two and is returned unchanged.
    ''' </summary>
    Public Function BatchBuildCommand(userData As String) As String
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim syncRoot As Integer = 0
            For B0 As Integer = 0 To userData.Length - 1
                If userData(B0) = SolutionStream.BatchBuildCommand(3768) Then
                    syncRoot += 1
                End If
            Next
            ' Two or fewer separators means the input comes back untouched, including an empty
            ' string.
            If syncRoot <= 2 Then Return userData
            ' Mid is 1-based, so the scan runs from Length down to 1. Left(userData, B0 - 1) then
            ' drops the last separator and everything after it.
            For B0 As Integer = userData.Length To 1 Step -1
                Dim childStyle As String = Mid(userData, B0, 1)
                If childStyle = SolutionStream.BatchBuildCommand(3768) Then
                    Return Left(userData, B0 - 1)
                End If
            Next
            Return ""
        Else
            Dim B0 As New frmRegistration
            Dim syncObject As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Keeps only the tail of a separator-delimited string, with each kept part prefixed by the
    ''' separator. An empty userData returns "", and a pathDisposed that converts to True returns
    ''' the input unchanged.
    ''' </summary>
    Public Function BatchBuildCommand(userData As String, pathDisposed As String) As String
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim syncRoot As String = ""
            Dim syncObject As String = ""
            If userData <> syncObject Then
                If pathDisposed Then
                    Return userData
                Else
                    Try
                        ' ToCharArray makes every character of the separator string a delimiter,
                        ' and RemoveEmptyEntries means leading, trailing or doubled separators
                        ' produce no empty parts.
                        Dim controlSet() As String = userData.Split(SolutionStream.BatchBuildCommand(3768).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                        Dim mathPathForm As Integer = controlSet.Length
                        ' With 5 or 2 parts the last two are kept; with any other count only the
                        ' last one is. Example with separator s: "asb" gives [a, b] and returns
                        ' "sasb", while "asbsc" gives three parts and returns "sc".
                        If mathPathForm = 5 Or mathPathForm = 2 Then
                            Return SolutionStream.BatchBuildCommand(3768) & controlSet(mathPathForm - 2) & SolutionStream.BatchBuildCommand(3768) & controlSet(mathPathForm - 1)
                        Else
                            Return SolutionStream.BatchBuildCommand(3768) & controlSet(mathPathForm - 1)
                        End If
                    Catch ex As Exception
                        Return userData
                    End Try
                End If
            Else
                Return syncRoot
            End If
        Else
            Dim B0 As New frmRegistration
            Dim syncObject As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Builds a path string for a node from its own text and, for one node name, from its
    ''' grandparent's text. When neither exists, the path is put together from two other child
    ''' values. Returns "" for a Nothing node.
    ''' </summary>
    Public Function BatchBuildCommand(userData As Xml.XmlNode) As String
        If userData Is Nothing Then Return ""
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As String = ""
            Dim controlSet As Xml.XmlNode = userData.SelectSingleNode(ConfigStream.ys(64, False))
            If controlSet IsNot Nothing Then mathPathForm = controlSet.InnerText
            ' Only nodes named ys(5, True) are combined with the grandparent's ys(64) text. Every
            ' occurrence of the grandparent text is removed from the node's own text, and the
            ' remainder is appended to the grandparent text.
            If userData.Name = ConfigStream.ys(5, True) Then
                controlSet = userData.ParentNode.ParentNode
                If controlSet IsNot Nothing Then
                    controlSet = controlSet.SelectSingleNode(ConfigStream.ys(64, False))
                    If controlSet IsNot Nothing Then
                        Dim flagParent As String = mathPathForm.Replace(controlSet.InnerText, "")
                        ' A separator is inserted only when the remainder does not start with one
                        ' and the grandparent text does not end with one. Example with separator s
                        ' and grandparent "p": own text "psq" leaves "sq" and gives "psq"; own
                        ' text "q" leaves "q" and also gives "psq".
                        If Left(flagParent, 1) = SolutionStream.BatchBuildCommand(3768) Or Right(controlSet.InnerText, 1) = SolutionStream.BatchBuildCommand(3768) Then mathPathForm = controlSet.InnerText & flagParent Else mathPathForm = controlSet.InnerText & SolutionStream.BatchBuildCommand(3768) & flagParent
                    End If
                End If
            End If
            ' Fallback when no text was found so far: start from the ys(65) text, then merge in
            ' the ys(66) text.
            If mathPathForm = "" Then
                controlSet = userData.SelectSingleNode(ConfigStream.ys(65, False))
                If controlSet IsNot Nothing Then mathPathForm = controlSet.InnerText
                controlSet = userData.SelectSingleNode(ConfigStream.ys(66, False))
                If controlSet IsNot Nothing Then
                    ' A ys(66) text that already starts with the separator is appended as is, with
                    ' no extra separator.
                    If Left(controlSet.InnerText, 1) = SolutionStream.BatchBuildCommand(3768) Then
                        mathPathForm &= controlSet.InnerText
                    Else
                        ' When BitmapList.BatchBuildCommand with ':' returns 3 or more for the
                        ' ys(66) text, that text replaces the base entirely instead of being
                        ' joined to it.
                        If BitmapList.BatchBuildCommand(controlSet.InnerText, ":"c) >= 3 Then
                            mathPathForm = controlSet.InnerText
                        Else
                            ' Otherwise the two texts are joined with a separator, or the ys(66)
                            ' text stands alone when the base is empty.
                            If mathPathForm <> "" Then mathPathForm &= SolutionStream.BatchBuildCommand(3768) & controlSet.InnerText Else mathPathForm = controlSet.InnerText
                        End If
                    End If
                End If
            End If
            Return mathPathForm
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Returns the text two levels down, along ys(67) and then ys(68). Gives "" when either level
    ''' is missing or the node is Nothing.
    ''' </summary>
    Public Function UncheckAspect(userData As Xml.XmlNode) As String
        If userData Is Nothing Then Return ""
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As String = ""
            Dim controlSet As Xml.XmlNode = userData.SelectSingleNode(ConfigStream.ys(67, False))
            If controlSet IsNot Nothing Then
                Dim flagParent As Xml.XmlNode = controlSet.SelectSingleNode(ConfigStream.ys(68, False))
                If flagParent IsNot Nothing Then mathPathForm = flagParent.InnerText
            End If
            Return mathPathForm
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Reads a text found under the ys(70) path used twice. When a ys(69) child exists the lookup
    ''' starts from it, otherwise directly from userData.
    ''' </summary>
    Public Function ChangeMethod(userData As Xml.XmlNode) As String
        If userData Is Nothing Then Return ""
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As String = ""
            Dim controlSet As Xml.XmlNode = userData.SelectSingleNode(ConfigStream.ys(69, False))
            ' Once a ys(69) child exists, a miss further down returns "" without trying the direct
            ' ys(70) route.
            If controlSet IsNot Nothing Then
                Dim flagParent As Xml.XmlNode = controlSet.SelectSingleNode(ConfigStream.ys(70, False))
                If flagParent IsNot Nothing Then
                    Dim childStyle As Xml.XmlNode = flagParent.SelectSingleNode(ConfigStream.ys(70, False))
                    If childStyle IsNot Nothing Then mathPathForm = childStyle.InnerText
                End If
            Else
                controlSet = userData.SelectSingleNode(ConfigStream.ys(70, False))
                If controlSet IsNot Nothing Then
                    Dim flagParent As Xml.XmlNode = controlSet.SelectSingleNode(ConfigStream.ys(70, False))
                    If flagParent IsNot Nothing Then mathPathForm = flagParent.InnerText
                End If
            End If
            Return mathPathForm
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Walks up from userData to the nearest ancestor whose name is one of twelve names, then
    ''' returns the text at path SolutionStream.BatchBuildCommand(7021) &amp; pathDisposed under it,
    ''' or "" when that path selects nothing. pathDisposed becomes part of the XPath expression.
    ''' </summary>
    Public Function BatchBuildCommand(userData As Xml.XmlNode, pathDisposed As String) As String
        If userData Is Nothing Then Return ""
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As String = ""
            Dim controlSet As Boolean = True
            Dim flagParent As Xml.XmlNode
            Dim childStyle As String
            ' A node with no parent returns "" before the walk starts.
            If userData.ParentNode Is Nothing Then Return ""
            flagParent = userData
            ' The name test runs at the top of each pass, against the name of the node reached on
            ' the previous pass; childStyle is only set after moving up. The loop therefore stops
            ' at the first ancestor with a matching name, or at the topmost node when none
            ' matches, and the lookup then runs from that node.
            While flagParent.ParentNode IsNot Nothing
                Select Case childStyle
                    Case SolutionStream.BatchBuildCommand(6549) : Exit While
                    Case SolutionStream.BatchBuildCommand(6572) : Exit While
                    Case SolutionStream.BatchBuildCommand(6597) : Exit While
                    Case SolutionStream.BatchBuildCommand(6636) : Exit While
                    Case SolutionStream.BatchBuildCommand(6701) : Exit While
                    Case SolutionStream.BatchBuildCommand(6726) : Exit While
                    Case SolutionStream.BatchBuildCommand(6773) : Exit While
                    Case SolutionStream.BatchBuildCommand(6824) : Exit While
                    Case SolutionStream.BatchBuildCommand(6893) : Exit While
                    Case SolutionStream.BatchBuildCommand(6926) : Exit While
                    Case SolutionStream.BatchBuildCommand(6983) : Exit While
                    Case SolutionStream.BatchBuildCommand(7012) : Exit While
                End Select
                flagParent = flagParent.ParentNode
                childStyle = flagParent.Name
            End While
            ' The same XPath is evaluated twice, once to test for a match and once to read its
            ' text.
            If flagParent.SelectSingleNode(SolutionStream.BatchBuildCommand(7021) & pathDisposed) IsNot Nothing Then Return flagParent.SelectSingleNode(SolutionStream.BatchBuildCommand(7021) & pathDisposed).InnerText Else Return ""
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Performs the same upward walk as the routine above, over eleven names (the 7012 name is not
    ''' in this list), and returns the name of the node where the walk stopped. When no ancestor
    ''' matches, the walk ends at the top node, so the result for a node inside an XmlDocument is
    ''' "#document".
    ''' </summary>
    Public Function ExitDialog(userData As Xml.XmlNode) As String
        If userData Is Nothing Then Return ""
        If Not NetworkToken.cp Then Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As String = ""
            Dim controlSet As Boolean = True
            Dim flagParent As Xml.XmlNode
            Dim childStyle As String
            If userData.ParentNode Is Nothing Then Return ""
            flagParent = userData
            While flagParent.ParentNode IsNot Nothing
                Select Case childStyle
                    Case SolutionStream.BatchBuildCommand(6549) : Exit While
                    Case SolutionStream.BatchBuildCommand(6572) : Exit While
                    Case SolutionStream.BatchBuildCommand(6597) : Exit While
                    Case SolutionStream.BatchBuildCommand(6636) : Exit While
                    Case SolutionStream.BatchBuildCommand(6701) : Exit While
                    Case SolutionStream.BatchBuildCommand(6726) : Exit While
                    Case SolutionStream.BatchBuildCommand(6773) : Exit While
                    Case SolutionStream.BatchBuildCommand(6824) : Exit While
                    Case SolutionStream.BatchBuildCommand(6893) : Exit While
                    Case SolutionStream.BatchBuildCommand(6926) : Exit While
                    Case SolutionStream.BatchBuildCommand(6983) : Exit While
                End Select
                flagParent = flagParent.ParentNode
                childStyle = flagParent.Name
            End While
            Return childStyle
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Two-level text lookup with a fallback path at each level. The first level tries ys(71) and
    ''' then 7028; the second tries ys(72) and then 7093. Returns "" when either level finds
    ''' nothing.
    ''' </summary>
    Public Function BatchBuildForm(userData As Xml.XmlNode) As String
        If userData Is Nothing Then Return ""
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As String = ""
            Dim controlSet As Xml.XmlNode = userData.SelectSingleNode(ConfigStream.ys(71, False))
            If controlSet Is Nothing Then controlSet = userData.SelectSingleNode(SolutionStream.BatchBuildCommand(7028))
            If controlSet IsNot Nothing Then
                Dim flagParent As Xml.XmlNode = controlSet.SelectSingleNode(ConfigStream.ys(72, False))
                If flagParent Is Nothing Then flagParent = controlSet.SelectSingleNode(SolutionStream.BatchBuildCommand(7093))
                If flagParent IsNot Nothing Then mathPathForm = flagParent.InnerText
            End If
            Return mathPathForm
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Single lookup that returns the text of the 7146 child, or "" when it is absent.
    ''' </summary>
    Public Function DisableAspect(userData As Xml.XmlNode) As String
        If userData Is Nothing Then Return ""
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As String = ""
            Dim controlSet As Xml.XmlNode = userData.SelectSingleNode(SolutionStream.BatchBuildCommand(7146))
            If controlSet IsNot Nothing Then mathPathForm = controlSet.InnerText
            Return mathPathForm
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Collects the InnerText of every node matching 7226 under the 7179 child, in document order.
    ''' Returns an empty list when that child is missing, when userData is Nothing, or when the gate
    ''' stays closed.
    ''' </summary>
    Public Function xc(userData As Xml.XmlNode) As List(Of String)
        If userData Is Nothing Then Return New List(Of String)
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As New List(Of String)
            Dim controlSet As Xml.XmlNodeList
            Dim flagParent As Xml.XmlNode = userData.SelectSingleNode(SolutionStream.BatchBuildCommand(7179))
            If flagParent IsNot Nothing Then
                controlSet = flagParent.SelectNodes(SolutionStream.BatchBuildCommand(7226))
                For Each childStyle As Xml.XmlNode In controlSet
                    mathPathForm.Add(childStyle.InnerText)
                Next
            End If
            Return mathPathForm
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return New List(Of String)
        End If
    End Function

    ''' <summary>
    ''' Like BatchBuildForm, but the first level tries three paths (ys(73), 7261, 7280) and the
    ''' second tries two (ys(74), 7337). The first path that matches wins.
    ''' </summary>
    Public Function FreeSymbol(userData As Xml.XmlNode) As String
        If userData Is Nothing Then Return ""
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As String = ""
            Dim controlSet As Xml.XmlNode = userData.SelectSingleNode(ConfigStream.ys(73, False))
            If controlSet Is Nothing Then controlSet = userData.SelectSingleNode(SolutionStream.BatchBuildCommand(7261))
            If controlSet Is Nothing Then controlSet = userData.SelectSingleNode(SolutionStream.BatchBuildCommand(7280))
            If controlSet IsNot Nothing Then
                Dim flagParent As Xml.XmlNode = controlSet.SelectSingleNode(ConfigStream.ys(74, False))
                If flagParent Is Nothing Then flagParent = controlSet.SelectSingleNode(SolutionStream.BatchBuildCommand(7337))
                If flagParent IsNot Nothing Then mathPathForm = flagParent.InnerText
            End If
            Return mathPathForm
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Concatenates text from every node matching 7388, choosing what to take from each node by the
    ''' name of that node's first child.
    ''' </summary>
    Public Function SelectPackage(userData As Xml.XmlNode) As String
        If userData Is Nothing Then Return ""
        If Not NetworkToken.cp Then Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            Dim mathPathForm As String = ""
            Dim controlSet As Xml.XmlNodeList = userData.SelectNodes(SolutionStream.BatchBuildCommand(7388))
            Dim flagParent As Xml.XmlNodeList = userData.SelectNodes(SolutionStream.BatchBuildCommand(7388))
            Dim syncRoot As String
            If flagParent.Count = 0 Then flagParent = userData.SelectNodes(SolutionStream.BatchBuildCommand(7388))
            For Each childStyle As Xml.XmlNode In flagParent
                ' A matched node without a first child adds nothing.
                If childStyle.FirstChild Is Nothing Then Continue For
                ' The dispatch key is the first child's Name, so a node that starts with a text
                ' node is keyed on "#text".
                syncRoot = childStyle.FirstChild.Name
                Select Case syncRoot
                    ' For this first-child name, up to five child texts are appended in a fixed
                    ' order. Each one is followed by the 4436 or the 7574 suffix, and absent
                    ' children are skipped.
                    Case SolutionStream.BatchBuildCommand(7441)
                        If childStyle IsNot Nothing Then
                            If childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7454)) IsNot Nothing Then mathPathForm &= childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7454)).InnerText & SolutionStream.BatchBuildCommand(4436)
                            If childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7517)) IsNot Nothing Then mathPathForm &= childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7517)).InnerText & SolutionStream.BatchBuildCommand(7574)
                            If childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7581)) IsNot Nothing Then mathPathForm &= childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7581)).InnerText & SolutionStream.BatchBuildCommand(4436)
                            If childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7642)) IsNot Nothing Then mathPathForm &= childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7642)).InnerText & SolutionStream.BatchBuildCommand(4436)
                            If childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7695)) IsNot Nothing Then mathPathForm &= childStyle.SelectSingleNode(SolutionStream.BatchBuildCommand(7695)).InnerText & SolutionStream.BatchBuildCommand(7574)
                        End If
                    ' For these two names the first child's own text is appended with the 7574
                    ' suffix. Any other first-child name adds nothing.
                    Case SolutionStream.BatchBuildCommand(7758)
                        If childStyle IsNot Nothing Then mathPathForm &= childStyle.FirstChild.InnerText & SolutionStream.BatchBuildCommand(7574)
                    Case SolutionStream.BatchBuildCommand(7783)
                        If childStyle IsNot Nothing Then mathPathForm &= childStyle.FirstChild.InnerText & SolutionStream.BatchBuildCommand(7574)
                End Select
            Next
            Return mathPathForm
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return ConfigStream.ys(63, True)
        End If
    End Function

    ''' <summary>
    ''' Maps a code text found near the node to a numeric string through an eight-entry table, with
    ''' 1158 as the default, and returns it as an Integer. Returns 0 for a Nothing node and -1 when
    ''' the gate stays closed.
    ''' </summary>
    Public Function xd(userData As Xml.XmlNode) As Integer
        If userData Is Nothing Then Return 0
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            ' Errors in the rest of this branch do not propagate, including a node with fewer than
            ' three ancestors in the ParentNode chain. Execution continues with the next
            ' statement.
            On Error Resume Next
            Dim mathPathForm As String = SolutionStream.BatchBuildCommand(1158)
            Dim controlSet As Xml.XmlNode
            Dim flagParent As Xml.XmlNode = userData.SelectSingleNode(ConfigStream.ys(75, False))
            ' The branch runs when either source exists: a ys(75) child of the node, or a 7804
            ' child of the great-grandparent.
            If flagParent IsNot Nothing Or Not userData.ParentNode.ParentNode.ParentNode.SelectSingleNode(SolutionStream.BatchBuildCommand(7804)) Is Nothing Then
                If flagParent IsNot Nothing Then
                    controlSet = flagParent.SelectSingleNode(ConfigStream.ys(76, False))
                End If
                ' When ys(75) has no ys(76) child, the ys(75) node itself supplies the text.
                If controlSet Is Nothing Then
                    controlSet = flagParent
                End If
                ' The great-grandparent's 7804 child takes priority over the ys(75) and ys(76)
                ' sources whenever it exists.
                If Not userData.ParentNode.ParentNode.ParentNode.SelectSingleNode(SolutionStream.BatchBuildCommand(7804)) Is Nothing Then
                    controlSet = userData.ParentNode.ParentNode.ParentNode.SelectSingleNode(SolutionStream.BatchBuildCommand(7804))
                End If
                If controlSet IsNot Nothing Then
                    mathPathForm = controlSet.InnerText
                    ' The table maps each of eight recognised texts to its own value, and any
                    ' other text falls back to the 1158 value.
                    Select Case mathPathForm
                        Case SolutionStream.BatchBuildCommand(7847) : mathPathForm = SolutionStream.BatchBuildCommand(5885)
                        Case SolutionStream.BatchBuildCommand(7872) : mathPathForm = SolutionStream.BatchBuildCommand(5882)
                        Case SolutionStream.BatchBuildCommand(7897) : mathPathForm = SolutionStream.BatchBuildCommand(5888)
                        Case SolutionStream.BatchBuildCommand(7922) : mathPathForm = SolutionStream.BatchBuildCommand(5891)
                        Case SolutionStream.BatchBuildCommand(7947) : mathPathForm = SolutionStream.BatchBuildCommand(5894)
                        Case SolutionStream.BatchBuildCommand(7972) : mathPathForm = SolutionStream.BatchBuildCommand(7997)
                        Case SolutionStream.BatchBuildCommand(8000) : mathPathForm = SolutionStream.BatchBuildCommand(8025)
                        Case SolutionStream.BatchBuildCommand(8028) : mathPathForm = SolutionStream.BatchBuildCommand(8053)
                        Case Else : mathPathForm = SolutionStream.BatchBuildCommand(1158)
                    End Select
                End If
            End If
            ' A second chance: when the value so far converts to the number 0, the 8056 child
            ' directly under userData is run through the same table.
            If CDbl(mathPathForm) = 0 Then
                If userData.SelectSingleNode(SolutionStream.BatchBuildCommand(8056)) IsNot Nothing Then
                    controlSet = userData.SelectSingleNode(SolutionStream.BatchBuildCommand(8056))
                    If controlSet IsNot Nothing Then
                        mathPathForm = controlSet.InnerText
                        Select Case mathPathForm
                            Case SolutionStream.BatchBuildCommand(7847) : mathPathForm = SolutionStream.BatchBuildCommand(5885)
                            Case SolutionStream.BatchBuildCommand(7872) : mathPathForm = SolutionStream.BatchBuildCommand(5882)
                            Case SolutionStream.BatchBuildCommand(7897) : mathPathForm = SolutionStream.BatchBuildCommand(5888)
                            Case SolutionStream.BatchBuildCommand(7922) : mathPathForm = SolutionStream.BatchBuildCommand(5891)
                            Case SolutionStream.BatchBuildCommand(7947) : mathPathForm = SolutionStream.BatchBuildCommand(5894)
                            Case SolutionStream.BatchBuildCommand(7972) : mathPathForm = SolutionStream.BatchBuildCommand(7997)
                            Case SolutionStream.BatchBuildCommand(8000) : mathPathForm = SolutionStream.BatchBuildCommand(8025)
                            Case SolutionStream.BatchBuildCommand(8028) : mathPathForm = SolutionStream.BatchBuildCommand(8053)
                            Case Else : mathPathForm = SolutionStream.BatchBuildCommand(1158)
                        End Select
                    End If
                End If
            End If
            ' The returned String is converted implicitly to the Integer return type.
            Return mathPathForm
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Reports whether any point in the list lies within 0.00001 of (userData, pathDisposed) on
    ''' both x and y. The test is per axis, not a distance. Example: (1.000004, 2) matches the point
    ''' (1, 2) because both differences are below the tolerance.
    ''' </summary>
    Public Function BatchBuildCommand(userData As Double, pathDisposed As Double, ByRef syncObjectSet As List(Of MyPoint3d)) As Boolean
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then
            ' The comparison is strict less-than, so a difference of exactly the tolerance counts
            ' as no match.
            Dim syncRoot As Double = 0.00001
            Dim syncObject As Integer
            ' An empty list sets the upper bound to -1, so the loop never runs and the result is
            ' False.
            If syncObjectSet.Count <> 0 Then syncObject = syncObjectSet.Count - 1 Else syncObject = -1
            For B0 As Integer = 0 To syncObject
                If Math.Abs(userData - syncObjectSet(B0).x) < syncRoot AndAlso Math.Abs(pathDisposed - syncObjectSet(B0).y) < syncRoot Then Return True
            Next
            Return False
        Else
            Dim B0 As New frmRegistration
            Dim syncRoot As DialogResult = B0.ShowDialog()
            ' When the gate stays closed the result is True, so the caller sees the point as
            ' already present.
            Return True
        End If
    End Function

End Module
End Namespace
