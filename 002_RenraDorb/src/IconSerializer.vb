' Reads ribbon and quick access toolbar button names out of an XML application description and
' offers XPath-based helpers that pull image names, child values, container names and descriptions
' from individual nodes. Every public routine first checks admin status. The check goes through
' Is_Admin directly, or through the module-level isAdmin flag after calling Is_Admin when the flag
' is False. A caller that fails the check gets a PartitionAttribute dialog and an empty result
' ("", an empty list or False). Inside the admin branch, lookups that find nothing yield "" rather
' than Nothing, so callers can concatenate results without null checks.
Imports System.Windows.Forms
Imports System.Xml

Module IconSerializer
    ''' <summary>
    ''' Appends to list1 and list2 without clearing them, so calling twice on the same lists
    ''' duplicates entries. Each Tab that has a Group/Button adds one MenuItemDictionary to list1.
    ''' Each document-qat that has a Group/Dialogbox adds one to list2. Unlike the other routines it
    ''' calls Is_Admin directly instead of testing isAdmin.
    ''' </summary>
    Public Sub Build_XML_Icon_Database(ByRef list1 As List(Of MenuItemDictionary), ByRef list2 As List(Of MenuItemDictionary), xml_doc As XmlDocument)
        Dim node1, node2 As XmlNode
        Dim sNode4 As XmlNodeList
        Dim sNode3, sNode5 As XmlNode
        Dim d1 As MenuItemDictionary
        Dim ids1() As String
        Dim d2 As MenuItemDictionary
        Dim ids2() As String
        Dim msgResult As DialogResult
        If Is_Admin() = True Then
            node1 = xml_doc.SelectSingleNode("/Application/Ribbons")
            If Not node1 Is Nothing Then
                node2 = node1.SelectSingleNode("Ribbon")
                If Not node2 Is Nothing Then
                    sNode4 = node2.SelectNodes("TabSet/Tab")
                    For Each sNode3 In sNode4
                        sNode5 = sNode3.SelectSingleNode("Group/Button")
                        If Not sNode5 Is Nothing Then
                            d1 = New MenuItemDictionary
                            ' ReDim allocates a new two-slot array (indices 0 and 1) on each pass,
                            ' so every dictionary owns its own array. Slot 1 always receives the
                            ' plain button text; slot 0 stays Nothing unless a split button
                            ' exists.
                            ReDim ids1(1)
                            d1.r = ids1
                            d1.r(1) = sNode5.InnerText
                            ' sNode5 is reused for the split-button lookup, which is why slot 1 is
                            ' filled before this reassignment.
                            sNode5 = sNode3.SelectSingleNode("Group/SplitButton/Button")
                            If Not sNode5 Is Nothing Then d1.r(0) = sNode5.InnerText
                            list1.Add(d1)
                        End If
                    Next
                End If

                '=== Quick Access Toolbar XML ===
                node2 = node1.SelectSingleNode("Qat")
                If Not node2 Is Nothing Then
                    ' Mirrors the ribbon loop with Dialogbox in place of Button, keeping the same
                    ' slot layout: slot 1 for the plain entry, slot 0 for the split variant.
                    sNode4 = node2.SelectNodes("document-qat")
                    For Each sNode3 In sNode4
                        sNode5 = sNode3.SelectSingleNode("Group/Dialogbox")
                        If Not sNode5 Is Nothing Then
                            d2 = New MenuItemDictionary
                            ReDim ids2(1)
                            d2.r = ids2
                            d2.r(1) = sNode5.InnerText
                            sNode5 = sNode3.SelectSingleNode("Group/SplitButton/Dialogbox")
                            If Not sNode5 Is Nothing Then d2.r(0) = sNode5.InnerText
                            list2.Add(d2)
                        End If
                    Next
                End If
            End If
        Else
            ' Non-admin path: shows the dialog, and the result is not used; neither list is
            ' touched.
            msgResult = New PartitionAttribute().ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Returns imageID with its last space-separated word removed. For "Save As Copy", j is 12 and
    ''' the backward scan hits a space at position 8, returning Left(imageID, 7) = "Save As". Text
    ''' with no space, or Nothing (Len gives 0), comes back unchanged.
    ''' </summary>
    Public Function Get_CustomCommand(imageID As String) As String
        ' The Boolean from Is_Admin is discarded. The following test reads isAdmin as it stands
        ' after the call.
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim index As Integer
        Dim i, j As Integer
        Dim iTemp As String
        If isAdmin = True Then
            index = 0
            j = Len(imageID)
            ' Counts spaces only to decide whether trimming is needed; the exact count is not used
            ' afterward.
            For i = 0 To j - 1
                If imageID.Chars(i) = " " Then index = index + 1
            Next i
            If index <= 0 Then
                Return imageID
            Else
                ' Mid and Left are 1-based, so position i is the space itself and Left(imageID, i
                ' - 1) keeps everything before it.
                For i = j To 1 Step -1
                    iTemp = Mid(imageID, i, 1)
                    If iTemp = " " Then
                        Return Left(imageID, i - 1)
                    End If
                Next
                Return ""
            End If
        Else
            Dim msgResult As DialogResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Empty or Nothing imageID yields "" (VB treats Nothing as equal to ""). When Is_Empty_String2
    ''' reports superCC as empty, imageID is returned as is. Otherwise the result is built from the
    ''' trailing words, always with a leading space.
    ''' </summary>
    Public Function Get_CustomCommand(imageID As String, superCC As String) As String
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        If isAdmin = True Then
            Dim j As Integer
            Dim m1 As String = ""
            Dim m2 As String
            m2 = ""
            If imageID <> "" Then
                If Is_Empty_String2(superCC) = True Then
                    Return imageID
                Else
                    Try
                        Dim s1() As String = imageID.Split(New Char() {" "c}, StringSplitOptions.None)
                        j = s1.Length
                        ' Two words swap order: "Bold Large" gives " Large Bold". Three or more
                        ' keep only the last word: "Paste Special Text" gives " Text". For a
                        ' single word, j - 2 is -1, so the indexer throws and the Catch returns
                        ' imageID unchanged.
                        If j = 1 Or j = 2 Then
                            Return " " & s1(j - 1) & " " & s1(j - 2)
                        End If
                        Return " " & s1(j - 1)
                    Catch ex As Exception
                        Return imageID
                    End Try
                End If
            Else
                Return m2
            End If
        Else
            Dim msgResult As DialogResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Builds an image name from the node's ImageName attribute, possibly prefixed with a value
    ''' taken from the grandparent. When that leaves nothing, two further lookups on the node supply
    ''' it.
    ''' </summary>
    Public Function Set_CustomImage(inNode As XmlNode) As String
        If inNode Is Nothing Then Return ""
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim node1 As XmlNode
        Dim imageID, s_Temp As String
        Dim msgResult As DialogResult
        If isAdmin = True Then
            imageID = ""
            node1 = inNode.SelectSingleNode("@ImageName")
            If Not node1 Is Nothing Then imageID = node1.InnerText
            Dim attValue As String = inNode.Name
            ' For a node named "value", the grandparent's @value text is stripped out of imageID
            ' and then put in front, so it is never repeated. Example: imageID "Large" with
            ' grandparent value "Bold" gives s_Temp "Large" and result "Bold Large". For imageID
            ' "Bold Large", s_Temp is " Large", which already starts with a space, so no extra
            ' space is added.
            If attValue = "value" Then
                node1 = inNode.ParentNode.ParentNode
                If Not node1 Is Nothing Then
                    node1 = node1.SelectSingleNode("@value")
                    If Not node1 Is Nothing Then
                        s_Temp = Replace(imageID, node1.InnerText, "")
                        If Left(s_Temp, 1) = " " Or Right(node1.InnerText, 1) = " " Then
                            imageID = node1.InnerText & s_Temp
                        Else
                            imageID = node1.InnerText & " " & s_Temp
                        End If
                    End If
                End If
            End If
            ' Fallback when neither the attribute nor the grandparent produced text. The first
            ' lookup gives a base, and the second either extends it or replaces it.
            If imageID = "" Then
                node1 = inNode.SelectSingleNode("")
                If Not node1 Is Nothing Then imageID = node1.InnerText
                node1 = inNode.SelectSingleNode("")
                If Not node1 Is Nothing Then
                    ' A second part starting with a space is appended directly. One containing a
                    ' space anywhere else is taken as a complete name and replaces the base.
                    ' Otherwise it is joined to a non-empty base with a single space, or used
                    ' alone.
                    If Left(node1.InnerText, 1) = " " Then
                        imageID = imageID & node1.InnerText
                    ElseIf node1.InnerText.IndexOf(" "c) >= 0 Then
                        imageID = node1.InnerText
                    ElseIf imageID <> "" Then
                        imageID = imageID & " " & node1.InnerText
                    Else
                        imageID = node1.InnerText
                    End If
                End If
            End If
            Return imageID
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Two-step lookup: the inner text of a node found under an intermediate node, or "" if either
    ''' step finds nothing.
    ''' </summary>
    Public Function Get_Child_Value(inNode As XmlNode) As String
        If inNode Is Nothing Then Return ""
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim node1, node2 As XmlNode
        Dim value As String
        Dim msgResult As DialogResult
        If isAdmin = True Then
            value = ""
            node2 = inNode.SelectSingleNode("")
            If Not node2 Is Nothing Then
                node1 = node2.SelectSingleNode("")
                If Not node1 Is Nothing Then value = node1.InnerText
            End If
            Return value
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Three-level lookup. If the first step fails, a different two-step path from inNode is tried
    ''' instead, so only one of the two branches can set value.
    ''' </summary>
    Public Function Get_Grandchild_Value(inNode As XmlNode) As String
        If inNode Is Nothing Then Return ""
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim node1, node2 As XmlNode
        Dim value As String
        Dim node3 As XmlNode
        Dim msgResult As DialogResult
        If isAdmin = True Then
            value = ""
            node2 = inNode.SelectSingleNode("")
            If Not node2 Is Nothing Then
                node1 = node2.SelectSingleNode("")
                If Not node1 Is Nothing Then
                    node3 = node1.SelectSingleNode("")
                    If Not node3 Is Nothing Then value = node3.InnerText
                End If
            Else
                node1 = inNode.SelectSingleNode("")
                If Not node1 Is Nothing Then
                    node3 = node1.SelectSingleNode("")
                    If Not node3 Is Nothing Then value = node3.InnerText
                End If
            End If
            Return value
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Walks up from inNode to an enclosing container, then looks for a node addressed by appending
    ''' imageID to a fixed path and returns its text, or "".
    ''' </summary>
    Public Function Get_ImageIDValue(inNode As XmlNode, imageID As String) As String
        If inNode Is Nothing Then Return ""
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim found As Boolean
        Dim icon2 As String
        Dim node1 As XmlNode
        Dim nodeName As String = Nothing
        Dim msgResult As DialogResult
        If isAdmin = True Then
            icon2 = ""
            found = False
            If inNode.ParentNode Is Nothing Then
                Return ""
            Else
                node1 = inNode
                ' nodeName starts as Nothing and is set only after each step up, so the name test
                ' checks the node reached in the previous pass, not inNode itself. The walk stops
                ' at a node whose name is in the case list, or at the topmost ancestor, which has
                ' no parent.
                Do While Not node1.ParentNode Is Nothing
                    Select Case nodeName
                        Case "", "", "", "", "", "", "", "", "", "", "", ""
                            Exit Do
                    End Select
                    node1 = node1.ParentNode
                    nodeName = node1.Name
                Loop
                ' The lookup is evaluated twice, once for the test and once for the text, so both
                ' runs must select the same node.
                If Not node1.SelectSingleNode("" & imageID) Is Nothing Then
                    Return node1.SelectSingleNode("" & imageID).InnerText
                Else
                    Return ""
                End If
            End If
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Uses the same upward walk as Get_ImageIDValue but returns the name of the node where the
    ''' walk stopped. A parentless inNode gives "".
    ''' </summary>
    Public Function Get_Container_Name(inNode As XmlNode) As String
        If inNode Is Nothing Then Return ""
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim found As Boolean
        Dim icon2 As String
        Dim node1 As XmlNode
        Dim nodeName As String = Nothing
        Dim msgResult As DialogResult
        If isAdmin = True Then
            icon2 = ""
            found = False
            If inNode.ParentNode Is Nothing Then
                Return ""
            Else
                node1 = inNode
                Do While Not node1.ParentNode Is Nothing
                    Select Case nodeName
                        Case "", "", "", "", "", "", "", "", "", "", ""
                            Exit Do
                    End Select
                    node1 = node1.ParentNode
                    nodeName = node1.Name
                Loop
                Return nodeName
            End If
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Like Get_Child_Value, but each of the two steps has a second path, tried only when the first
    ''' one selects nothing.
    ''' </summary>
    Public Function Get_Child_Value_Or_Default(inNode As XmlNode) As String
        If inNode Is Nothing Then Return ""
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim node1, node2 As XmlNode
        Dim value As String
        Dim msgResult As DialogResult
        If isAdmin = True Then
            value = ""
            node2 = inNode.SelectSingleNode("")
            If node2 Is Nothing Then node2 = inNode.SelectSingleNode("")
            If Not node2 Is Nothing Then
                node1 = node2.SelectSingleNode("")
                If node1 Is Nothing Then node1 = node2.SelectSingleNode("")
                If Not node1 Is Nothing Then value = node1.InnerText
            End If
            Return value
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Single lookup under inNode, returning its inner text or "".
    ''' </summary>
    Public Function Get_Single_Value(inNode As XmlNode) As String
        If inNode Is Nothing Then Return ""
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        If isAdmin = True Then
            Dim node1 As XmlNode
            Dim value As String = ""
            node1 = inNode.SelectSingleNode("")
            If Not node1 Is Nothing Then value = node1.InnerText
            Return value
        Else
            Dim msgResult As DialogResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Collects the inner text of every node matched under one container, in document order. The
    ''' result is a new list, empty when inNode is Nothing, the container is missing or the admin
    ''' check fails, so callers never receive Nothing.
    ''' </summary>
    Public Function Get_Value_List(inNode As XmlNode) As List(Of String)
        If inNode Is Nothing Then Return New List(Of String)
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim nodes As XmlNodeList
        Dim node2 As XmlNode
        Dim values As List(Of String)
        Dim node1 As XmlNode
        Dim msgResult As DialogResult
        If isAdmin = True Then
            values = New List(Of String)
            node2 = inNode.SelectSingleNode("")
            If Not node2 Is Nothing Then
                nodes = node2.SelectNodes("")
                For Each node1 In nodes
                    values.Add(node1.InnerText)
                Next
            End If
            Return values
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return New List(Of String)
        End If
    End Function

    ''' <summary>
    ''' Tries up to three paths for the container and two for the child, stopping at the first that
    ''' selects a node. The order of the If lines sets the priority.
    ''' </summary>
    Public Function Get_Alternate_Child_Value(inNode As XmlNode) As String
        If inNode Is Nothing Then Return ""
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim node1, node2 As XmlNode
        Dim value As String
        Dim msgResult As DialogResult
        If isAdmin = True Then
            value = ""
            node2 = inNode.SelectSingleNode("")
            If node2 Is Nothing Then node2 = inNode.SelectSingleNode("")
            If node2 Is Nothing Then node2 = inNode.SelectSingleNode("")
            If Not node2 Is Nothing Then
                node1 = node2.SelectSingleNode("")
                If node1 Is Nothing Then node1 = node2.SelectSingleNode("")
                If Not node1 Is Nothing Then value = node1.InnerText
            End If
            Return value
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Concatenates text from a node's entries into one description string. Entries are taken from
    ''' a primary node set, or from a second set when the first matches none.
    ''' </summary>
    Public Function Build_Description(inNode As XmlNode) As String
        If inNode Is Nothing Then Return ""
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim nodes1 As XmlNodeList
        Dim value As String
        Dim nodes2 As XmlNodeList
        Dim childName As String
        Dim node1 As XmlNode
        Dim msgResult As DialogResult
        If isAdmin = True Then
            value = ""
            nodes1 = inNode.SelectNodes("")
            nodes2 = inNode.SelectNodes("")
            If nodes2.Count = 0 Then
                nodes2 = inNode.SelectNodes("")
            End If
            For Each node1 In nodes2
                ' Entries with no children are skipped, since the dispatch below reads
                ' FirstChild.Name and FirstChild.InnerText.
                If node1.FirstChild Is Nothing Then Continue For
                childName = node1.FirstChild.Name
                Select Case childName
                    Case ""
                        ' Appends up to five sub-values in a fixed order, each followed by its
                        ' separator. A missing sub-value is simply left out rather than leaving an
                        ' empty slot.
                        If Not node1 Is Nothing Then
                            If Not node1.SelectSingleNode("") Is Nothing Then
                                value = value & node1.SelectSingleNode("").InnerText & ""
                            End If
                            If Not node1.SelectSingleNode("") Is Nothing Then
                                value = value & node1.SelectSingleNode("").InnerText & ""
                            End If
                            If Not node1.SelectSingleNode("") Is Nothing Then
                                value = value & node1.SelectSingleNode("").InnerText & ""
                            End If
                            If Not node1.SelectSingleNode("") Is Nothing Then
                                value = value & node1.SelectSingleNode("").InnerText & ""
                            End If
                            If Not node1.SelectSingleNode("") Is Nothing Then
                                value = value & node1.SelectSingleNode("").InnerText & ""
                            End If
                        End If
                    Case ""
                        If Not node1 Is Nothing Then
                            value = value & node1.FirstChild.InnerText & ""
                        End If
                    Case ""
                        If Not node1 Is Nothing Then
                            value = value & node1.FirstChild.InnerText & ""
                        End If
                End Select
            Next
            Return value
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns True as soon as any entry lies within 1.0 of the point on both axes, comparing xPos
    ''' with pathPosition and yPos with uriCache. The tests are strict: a difference of 0.5 matches,
    ''' but exactly 1.0 does not.
    ''' </summary>
    Public Function Is_Near_Position(xPos As Double, yPos As Double, ByRef positions As List(Of ConfigStream)) As Boolean
        If isAdmin = False Then Dim t As Boolean = Is_Admin()
        Dim tolerance As Double
        Dim i, last As Integer
        Dim msgResult As DialogResult
        If isAdmin = True Then
            tolerance = 1.0
            ' With an empty list, last is -1, so the loop body never runs and the result is False.
            If positions.Count <> 0 Then
                last = positions.Count - 1
            Else
                last = -1
            End If
            For i = 0 To last
                If Math.Abs(xPos - positions(i).pathPosition) < tolerance Then
                    If Math.Abs(yPos - positions(i).uriCache) < tolerance Then
                        Return True
                    End If
                End If
            Next
            Return False
        Else
            msgResult = New PartitionAttribute().ShowDialog()
            Return False
        End If
    End Function
End Module
