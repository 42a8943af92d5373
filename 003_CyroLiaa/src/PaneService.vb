' Turns AutoCAD line entities, identified by ObjectId, into rows of a string table and into lists
' of FileProvider records, and puts those lines in order before they are processed. Each routine
' hands fresh keys and values lists to FormQueue.ReduceProject and then reads single entries out
' of values, so values has meaning only after that call. The record builders read each line's
' vertices through MenuInfo, copy them into FormSerializer values tagged with an owner id, and
' append one FileProvider per line. The entry point for a selection reports progress through
' SymbolInvoker, which must see Start, then Update on each pass, then Finish.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports CyroLia.ph
Imports CyroLia.s4

Module PaneService
    ''' <summary>
    ''' Writes one line's attribute values into the given row of table, or blanks that row; the row
    ''' index is only read, so the caller chooses and advances it.
    ''' </summary>
    Private Sub ReduceProject(lineId As ObjectId, ByRef table As String(,), ByRef row As Integer)

        ' read line data
        Dim values As List(Of Object)
        ' Fresh lists are created on every call, so values from an earlier line can never leak
        ' into this row.
        Dim keys As List(Of Integer) = ProjectAttribute.ReduceProject()
        values = SelectionType.ReduceProject()
        ' The entries read from values below rely on this call filling the list that was passed
        ' in; the returned list is not what the cells are built from.
        Dim result As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), lineId, keys, values)
        Dim column As Integer
        ' The branch is chosen by a number derived from the key list, offset by a looked-up
        ' constant; only one case value writes data, and any other result clears the row.
        Select Case ProjectSerializer.ReduceProject(keys) - SolutionSite.ReduceProject(87412)
            ' Each call writes into table at a column given by the first constant and this row,
            ' taking the text from the values entry at the paired index, converted by
            ' SelectionSerializer; the column and index pairs are independent, so one cell can
            ' change without touching the others.
            Case SolutionSite.ReduceProject(87416)
                ' add data to matrix
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87420), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87424))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87428), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87432))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87436), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87440))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87444), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87448))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87452), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87456))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87460), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87464))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87468), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87472))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87476), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87480))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87484), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87488))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87492), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87496))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87500), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87504))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87508), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87512))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87516), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87520))))
                TextFileStream.ReduceProject(table, SolutionSite.ReduceProject(87524), row, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87528))))
            Case Else
                ' otherwise clear the row
                For column = SolutionSite.ReduceProject(87532) To SolutionSite.ReduceProject(87540) Step SolutionSite.ReduceProject(87536)
                    ' Blank strings overwrite whatever an earlier pass left in these cells, so a
                    ' reused row never shows stale data.
                    TextFileStream.ReduceProject(table, column, row, "")
                Next column
        End Select

    End Sub
    ''' <summary>
    ''' Reorders lines in place and returns the same list: lines with a usable category are sorted
    ''' by a text key, the rest go through OrderBookmark, and the list is rebuilt from the two
    ''' groups.
    ''' </summary>
    Friend Function ReduceProject(ByRef lines As List(Of ObjectId)) As List(Of ObjectId)

        Dim values As List(Of Object)
        Dim keys As List(Of Integer) = ProjectAttribute.ReduceProject()
        values = SelectionType.ReduceProject()
        Dim sortKeys As List(Of String)
        Dim others As List(Of ObjectId)
        ' matched and sortKeys grow together, one key per matched id, and the sort further down
        ' depends on their counts staying equal.
        Dim matched As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        others = AssemblyDesigner.ReduceProject()
        sortKeys = AddinAttribute.ReduceProject()
        Dim index As Integer
        Dim category As String
        Dim position As Integer
        Dim suffix As String
        Dim parts As String()
        Dim character As Char
        Dim otherPosition As Integer
        Dim keyArray As String()
        Dim idArray As ObjectId()

        For index = SolutionSite.ReduceProject(87544) To ConnectionEditor.ReduceProject(lines) - SolutionSite.ReduceProject(87548) Step SolutionSite.ReduceProject(87616)
            ' The data is read for each line in turn; parts and category below come from the
            ' values list this call fills.
            Dim data As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), XmlFile.ReduceProject(lines, index), keys, values)
            ' parts is split from one field on a separator string, with the split options taken
            ' from a constant; the lookups into parts below assume the split returns enough
            ' pieces.
            parts = QueueSite.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87552))), New String() {VectorDesigner.ReduceProject(5803)}, CType(SolutionSite.ReduceProject(87564), StringSplitOptions))
            category = TemplateProvider.OrderBookmark(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87568))))
            ' If any character fails the ComponentSettings test, the whole category is dropped,
            ' and the line is then treated as having none.
            For Each character In category
                If ComponentSettings.ReduceProject(character) Then
                    category = ""
                    Exit For
                End If
            Next
            ' suffix is reset for each line so an empty result cannot inherit the previous line's
            ' text.
            suffix = ""
            position = ProcessDesigner.ReduceProject(parts(SolutionSite.ReduceProject(87580)))
            ' When the number taken from the first chosen piece equals the constant, the other
            ' piece of parts is used instead, and both branches format the number the same way
            ' with a width and a fill character.
            If position <> SolutionSite.ReduceProject(87584) Then
                suffix = ProjectStack.ReduceProject(GroupStream.ReduceProject(position), SolutionSite.ReduceProject(87588), ChrW(SolutionSite.ReduceProject(87592)))
            Else
                otherPosition = ProcessDesigner.ReduceProject(parts(SolutionSite.ReduceProject(87596)))
                suffix = ProjectStack.ReduceProject(GroupStream.ReduceProject(otherPosition), SolutionSite.ReduceProject(87600), ChrW(SolutionSite.ReduceProject(87604)))
            End If
            ' Only lines whose category passes this comparison join matched; all others go to the
            ' others list in their input order.
            If DomainManager.ReduceProject(category, "", SolutionSite.ReduceProject(87608) <> 0) <> SolutionSite.ReduceProject(87612) Then
                ' The key is category, a separator string and the formatted suffix joined
                ' together, so lines of one category sort by their suffix.
                ConnectionQueue.ReduceProject(sortKeys, AssemblyAttribute.ReduceProject(category, VectorDesigner.ReduceProject(5803), suffix))
                BuilderTable.ReduceProject(matched, XmlFile.ReduceProject(lines, index))
            Else
                BuilderTable.ReduceProject(others, XmlFile.ReduceProject(lines, index))
            End If
        Next index

        ' sort lines with a category by their keys
        If MenuEventArgs.ReduceProject(sortKeys) = ConnectionEditor.ReduceProject(matched) Then
            ' Array.Sort with two arrays sorts keyArray and moves each id in idArray with its key;
            ' with keys B then A and ids X then Y, the result is keys A then B and ids Y then X.
            keyArray = GroupContext.ReduceProject(sortKeys)
            idArray = FunctionManager.ReduceProject(matched)
            Array.Sort(keyArray, idArray)
            matched = idArray.ToList()
        End If
        ' The lines without a category are ordered by their computed numeric value instead of a
        ' text key.
        others = OrderBookmark(others)
        ' lines is handed to RegistryCollection and then filled through ViewService with others
        ' before matched, so the caller's list ends up holding the uncategorised lines ahead of
        ' the categorised ones.
        RegistryCollection.ReduceProject(lines)
        ViewService.ReduceProject(lines, others)
        ViewService.ReduceProject(lines, matched)
        Return lines

    End Function
    ''' <summary>
    ''' Works out a numeric sort value for each line from its attribute text and orders the lines by
    ''' that value; when no value differs from the constant checked on each line, lines is returned
    ''' without being rebuilt.
    ''' </summary>
    Private Function OrderBookmark(ByRef lines As List(Of ObjectId)) As List(Of ObjectId)

        Dim sorted As List(Of ObjectId)
        Dim values As List(Of Object)
        Dim text As String
        Dim keys As List(Of Integer) = ProjectAttribute.ReduceProject()
        values = SelectionType.ReduceProject()
        Dim index As Long
        ' sortValues is sized from the line count, giving each line one slot, and the loop below
        ' fills each slot at the line's own position.
        Dim sortValues(ConnectionEditor.ReduceProject(lines) - SolutionSite.ReduceProject(87620)) As Double
        Dim category As String
        Dim unused As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        Dim found As Boolean = CBool(SolutionSite.ReduceProject(87628))
        ' category is set here once and never reset inside the loop, so a line that matches none
        ' of the four candidates keeps the category found for the line before it.
        category = ""
        Dim first As String, second As String, key As String
        Dim offset As Double
        Dim segment As String
        Dim colon As Integer
        Dim tempId As ObjectId
        Dim startIndex As Long, outer As Long, inner As Long, lastIndex As Long
        Dim tempValue As Double

        For index = SolutionSite.ReduceProject(87632) To ConnectionEditor.ReduceProject(lines) - SolutionSite.ReduceProject(87636) Step SolutionSite.ReduceProject(87756)
            Dim data As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), XmlFile.ReduceProject(lines, CInt(index)), keys, values)
            ' The four candidates are tested in a fixed order and the first one contained in the
            ' field wins, so a field that holds two candidates takes the earlier one.
            If DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87640))), VectorDesigner.ReduceProject(13386)) Then
                category = VectorDesigner.ReduceProject(13386)
            ElseIf DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87644))), VectorDesigner.ReduceProject(13402)) Then
                category = VectorDesigner.ReduceProject(13402)
            ElseIf DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87648))), VectorDesigner.ReduceProject(13395)) Then
                category = VectorDesigner.ReduceProject(13395)
            ElseIf DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87652))), VectorDesigner.ReduceProject(13411)) Then
                category = VectorDesigner.ReduceProject(13411)
            End If
            ' text comes from one of three sources: a fixed string, that fixed string joined to
            ' the field, or the field as it stands, depending on two comparisons of the field.
            If DomainManager.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87656))), "", SolutionSite.ReduceProject(87660) <> 0) = SolutionSite.ReduceProject(87664) Then
                text = VectorDesigner.ReduceProject(8408)
            ElseIf DomainManager.ReduceProject(BitmapEditor.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87668))), SolutionSite.ReduceProject(87672)), VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(87676) <> 0) <> SolutionSite.ReduceProject(87680) Then
                text = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(8408), NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87684))))
            Else
                text = NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87688)))
            End If
            ' colon is where a separator string sits in text; if the search returns the constant,
            ' the length-style fallback from TemplateStack is used so segment still covers the
            ' text.
            colon = DriveFactory.ReduceProject(text, VectorDesigner.ReduceProject(7753))
            If colon = SolutionSite.ReduceProject(87692) Then
                colon = TemplateStack.ReduceProject(text)
            End If
            segment = ViewSite.ReduceProject(text, SolutionSite.ReduceProject(87696), colon)
            ' The position of category inside segment, less a constant, becomes the first number
            ' of the key as a string.
            Dim position As Long = Builder.fe.ReduceProject(segment, category) - SolutionSite.ReduceProject(87700)
            first = ProcessEventArgs.ReduceProject(position)
            second = VectorDesigner.ReduceProject(226)
            ' When the field contains the marker string, a second number is found the same way
            ' after category is extended with first and the marker; otherwise second keeps its
            ' default string.
            If DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87704))), VectorDesigner.ReduceProject(10531)) Then
                category = AssemblyAttribute.ReduceProject(category, first, VectorDesigner.ReduceProject(10531))
                colon = DriveFactory.ReduceProject(text, VectorDesigner.ReduceProject(7753))
                If colon = SolutionSite.ReduceProject(87708) Then
                    colon = TemplateStack.ReduceProject(text)
                End If
                segment = ViewSite.ReduceProject(text, SolutionSite.ReduceProject(87712), colon)
                position = Builder.fe.ReduceProject(segment, category) - SolutionSite.ReduceProject(87716)
                second = ProcessEventArgs.ReduceProject(position)
            End If
            If DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(87720))), VectorDesigner.ReduceProject(10531)) Then
                key = AssemblyAttribute.ReduceProject(category, second, VectorDesigner.ReduceProject(13425))
            Else
                key = AssemblyAttribute.ReduceProject(category, first, VectorDesigner.ReduceProject(7753))
            End If
            ' offset comes from the number found after key inside text, or from a constant when
            ' key is not there.
            If DriveDesigner.ReduceProject(text, key) Then
                position = Builder.fe.ReduceProject(text, key) - SolutionSite.ReduceProject(87724)
                offset = GroupToken.ReduceProject(ProcessEventArgs.ReduceProject(position))
            Else
                offset = SolutionSite.aaa(87728)
            End If
            ' The value weights first and second by two constants and adds offset, so first
            ' dominates when its weight is the larger one; this value alone decides the final
            ' order.
            sortValues(CInt(index)) = ProcessDesigner.ReduceProject(first) * SolutionSite.ReduceProject(87736) + ProcessDesigner.ReduceProject(second) * SolutionSite.ReduceProject(87740) + offset
            ' found turns on as soon as one line's value differs from this constant, which enables
            ' the sort and rebuild below.
            If sortValues(CInt(index)) <> SolutionSite.aaa(87744) Then
                found = CBool(SolutionSite.ReduceProject(87752))
            End If
        Next index

        ' sorted is built from lines before lines is handed to RegistryCollection, so the sort
        ' works on its own list of the ids.
        sorted = TreeNodeQueue.ReduceProject(lines)
        ' An exchange sort: each outer slot is swapped with any later slot that holds a smaller
        ' value, and the id in sorted moves with its value, so sortValues(i) always belongs to
        ' sorted(i). Ties are not kept in input order; with values 2, 2 and 1, the first 2 swaps
        ' with the 1 and ends behind the second 2. Its cost grows with the square of the line
        ' count.
        If found Then
            RegistryCollection.ReduceProject(lines)
            startIndex = SolutionSite.ReduceProject(87760)
            lastIndex = sortValues.Length - SolutionSite.ReduceProject(87764)
            ' sort lines by their values
            For outer = startIndex To lastIndex - SolutionSite.ReduceProject(87768) Step SolutionSite.ReduceProject(87780)
                For inner = outer + SolutionSite.ReduceProject(87772) To lastIndex Step SolutionSite.ReduceProject(87776)
                    If sortValues(CInt(outer)) > sortValues(CInt(inner)) Then
                        tempValue = sortValues(CInt(outer))
                        tempId = XmlFile.ReduceProject(sorted, CInt(outer))
                        sortValues(CInt(outer)) = sortValues(CInt(inner))
                        NetworkDictionary.ReduceProject(sorted, CInt(outer), XmlFile.ReduceProject(sorted, CInt(inner)))
                        sortValues(CInt(inner)) = tempValue
                        NetworkDictionary.ReduceProject(sorted, CInt(inner), tempId)
                    End If
                Next inner
            Next outer
            ' Only the reordered ids are put back, so lines keeps its old order when found stays
            ' False.
            ViewService.ReduceProject(lines, sorted)
        End If
        Return lines

    End Function
    ''' <summary>
    ''' Collects one line's vertex values into points without near-duplicates and reports how many
    ''' entries it filled through count; both outputs are replaced, not added to.
    ''' </summary>
    Public Sub ReduceProject(lineId As ObjectId, ByRef points As Object(), ByRef count As Long)

        Dim coordinates As Double()
        Dim tolerance As Double
        Dim isNew As Boolean
        Dim index As Integer, total As Integer, other As Integer, marker As Integer, pointIndex As Integer, upper As Integer
        Dim vertices As List(Of FormSerializer) = SelectionToken.ReduceProject()
        ' MenuInfo supplies the vertex list for lineId; total and the coordinates array are sized
        ' from it, so an empty vertex list gives a size from the constants alone.
        vertices = MenuInfo.ReduceProject(lineId, "", SolutionSite.ReduceProject(87968) <> 0, SolutionSite.ReduceProject(87972))
        marker = SolutionSite.ReduceProject(87976)
        total = MenuItemTable.ReduceProject(vertices)
        upper = total * SolutionSite.ReduceProject(87980) - SolutionSite.ReduceProject(87984)
        coordinates = New Double(upper) {}
        other = SolutionSite.ReduceProject(87992)
        index = SolutionSite.ReduceProject(87996)
        ' Every vertex contributes two entries, its lockInitialized and windowCollection values,
        ' at neighbouring positions given by the multiplier and offset.
        For pointIndex = SolutionSite.ReduceProject(88000) To total - SolutionSite.ReduceProject(88004) Step SolutionSite.ReduceProject(88020)
            coordinates(SolutionSite.ReduceProject(88008) * pointIndex) = AssistantEventArgs.ReduceProject(vertices, pointIndex).lockInitialized
            coordinates(SolutionSite.ReduceProject(88012) * pointIndex + SolutionSite.ReduceProject(88016)) = AssistantEventArgs.ReduceProject(vertices, pointIndex).windowCollection
        Next pointIndex
        ' tolerance is the distance below which two entries count as the same point in both parts.
        tolerance = SolutionSite.aaa(88024)
        ' points is seeded with the leading entries of coordinates and count is set to match, so
        ' the scan below always has a point to compare against.
        points = New Object(SolutionSite.ReduceProject(88032) - 1) {}
        For index = SolutionSite.ReduceProject(88036) To SolutionSite.ReduceProject(88044) Step SolutionSite.ReduceProject(88040)
            points(index) = coordinates(index)
        Next index
        count = SolutionSite.ReduceProject(88048)
        ' add points that are not near a point already added
        For index = SolutionSite.ReduceProject(88052) To coordinates.Length - SolutionSite.ReduceProject(88056) Step SolutionSite.ReduceProject(88136)
            isNew = CBool(SolutionSite.ReduceProject(88060))
            For other = SolutionSite.ReduceProject(88064) To points.Length - SolutionSite.ReduceProject(88068) Step SolutionSite.ReduceProject(88108)
                ' nearX checks the first part: a System.Math member chosen by name is called
                ' through SelectionInfo on a value built by StubFactory from the candidate entry
                ' and the stored one, and the result is compared with tolerance.
                Dim nearX As Object = NodeOptions.ReduceProject(SelectionInfo.ReduceProject(Nothing, ImageContext.ReduceProject(GetType(Math).TypeHandle), VectorDesigner.ReduceProject(4996), New Object() {StubFactory.ReduceProject(coordinates(index), points(other))}, Nothing, Nothing, Nothing), tolerance, SolutionSite.ReduceProject(88080) <> 0)
                ' A candidate counts as already present only when both its parts are within
                ' tolerance of the same stored point; one close part is not enough.
                If ComponentToken.ReduceProject(DialogService.ReduceProject(nearX, NodeOptions.ReduceProject(SelectionInfo.ReduceProject(Nothing, ImageContext.ReduceProject(GetType(Math).TypeHandle), VectorDesigner.ReduceProject(4996), New Object() {StubFactory.ReduceProject(coordinates(index + SolutionSite.ReduceProject(88092)), points(other + SolutionSite.ReduceProject(88096)))}, Nothing, Nothing, Nothing), tolerance, SolutionSite.ReduceProject(88100) <> 0))) Then
                    isNew = CBool(SolutionSite.ReduceProject(88104))
                    Exit For
                End If
            Next other
            If isNew Then
                ' points is replaced by the array PageProvider returns, sized from count, before
                ' the new pair is written at positions offset from count.
                points = DirectCast(PageProvider.ReduceProject(points, New Object(CInt(count + SolutionSite.ReduceProject(88112))) {}), Object())
                points(CInt(count + SolutionSite.ReduceProject(88120))) = coordinates(index)
                points(CInt(count + SolutionSite.ReduceProject(88124))) = coordinates(index + SolutionSite.ReduceProject(88128))
                ' count moves forward by the step constant so the next new pair lands after this
                ' one.
                count = count + SolutionSite.ReduceProject(88132)
            End If
        Next index

    End Sub
    ''' <summary>
    ''' Reports whether text, after TemplateProvider.CloneMemory, splits on a single character into
    ''' the number of pieces the constant gives; the callers use it to decide which labels and
    ''' records to compare.
    ''' </summary>
    Private Function ReduceProject(text As String) As Boolean

        Dim trimmed As String = TemplateProvider.CloneMemory(text)
        Dim parts As String()
        parts = FunctionSettings.ReduceProject(trimmed, New Char() {ChrW(SolutionSite.ReduceProject(89988))}, CType(SolutionSite.ReduceProject(89992), StringSplitOptions))
        If parts.Length = SolutionSite.ReduceProject(89996) Then
            Return CBool(SolutionSite.ReduceProject(90000))
        End If
        Return CBool(SolutionSite.ReduceProject(90004))

    End Function
    ''' <summary>
    ''' Appends one record for each line except the one at current to records and returns that same
    ''' list; when filter is set, records tied to the current line's name are removed first.
    ''' </summary>
    Public Function ReduceProject(ByRef records As List(Of FileProvider), lines As List(Of ObjectId), current As Integer, filter As Boolean) As List(Of FileProvider)

        Dim values As List(Of Object) = SelectionType.ReduceProject()
        Dim keys As List(Of Integer) = ProjectAttribute.ReduceProject()
        Dim name As String = ""
        Dim index As Integer, lineIndex As Integer
        Dim lastVertex As Long
        Dim owner As ObjectId
        Dim vertices As List(Of FormSerializer), source As List(Of FormSerializer)
        Dim record As FileProvider
        Dim vertex As FormSerializer
        Dim labels As String()
        Dim vertexIndex As Long

        ' remove records that belong to the current name
        If filter Then
            ' Only the line at current is read here, to find the name that later decides which
            ' existing records are removed and which lines are skipped.
            Dim data As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), XmlFile.ReduceProject(lines, current), keys, values)
            If AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(90008) Then
                ' The name is taken only when the first value passes the split test; otherwise
                ' name stays empty and nothing is removed.
                If ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90012)))) Then
                    name = SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90016)))
                    For index = SolutionSite.ReduceProject(90020) To SymbolTable.ReduceProject(records) - SolutionSite.ReduceProject(90024) Step SolutionSite.ReduceProject(90064)
                        ' Records with no vertex list are passed over and never removed.
                        If SymbolAttribute.ReduceProject(records, index).lockInitialized IsNot Nothing Then
                            If ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(SymbolAttribute.ReduceProject(records, index).bo, New Object() {SolutionSite.ReduceProject(90036)}, Nothing))) Then
                                If AssistantAttribute.ReduceProject(name, ConfigStack.ReduceProject(SymbolAttribute.ReduceProject(records, index).bo, New Object() {SolutionSite.ReduceProject(90048)}, Nothing), SolutionSite.ReduceProject(90052) <> 0) Then
                                    ' After a removal the index is moved back one step so the
                                    ' record that slid into this slot is checked too.
                                    AssemblySite.ReduceProject(records, index)
                                    index = index - SolutionSite.ReduceProject(90056)
                                End If
                            End If
                        End If
                        ' The For limit is fixed when the loop starts, so after removals it would
                        ' run past the shortened list; this check ends the loop at the current
                        ' last record.
                        If index = SymbolTable.ReduceProject(records) - SolutionSite.ReduceProject(90060) Then
                            Exit For
                        End If
                    Next index
                End If
            End If
        End If

        For lineIndex = SolutionSite.ReduceProject(90068) To ConnectionEditor.ReduceProject(lines) - SolutionSite.ReduceProject(90072) Step SolutionSite.ReduceProject(90216)
            ' The current line gets no record of its own; every other line is rebuilt from fresh
            ' lists below.
            If lineIndex <> current Then
                record = Nothing
                values = SelectionType.ReduceProject()
                keys = ProjectAttribute.ReduceProject()
                vertices = SelectionToken.ReduceProject()
                source = SelectionToken.ReduceProject()
                Dim lineData As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), XmlFile.ReduceProject(lines, lineIndex), keys, values)
                If AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(90076) Then
                    ' VB And evaluates both comparisons every time; a line is skipped when the
                    ' name comparison and the comparison of its field with name both give the
                    ' required results.
                    If (If(DomainManager.ReduceProject(name, "", SolutionSite.ReduceProject(90080) <> 0) = SolutionSite.ReduceProject(90084), 1, 0) = SolutionSite.ReduceProject(90088)) And (DomainManager.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90092))), name, SolutionSite.ReduceProject(90096) <> 0) = SolutionSite.ReduceProject(90100)) Then
                        Continue For
                    End If
                    ' owner is the line's own id only when its field contains the marker string;
                    ' otherwise it is the id from LineList, and the same rule is used by all three
                    ' builders.
                    If DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90104))), VectorDesigner.ReduceProject(5304)) Then
                        owner = XmlFile.ReduceProject(lines, lineIndex)
                    Else
                        owner = LineList.ReduceProject()
                    End If
                Else
                    owner = LineList.ReduceProject()
                End If
                ' The vertices are read even when the line has no attribute values, so such lines
                ' still get a record, with blank labels.
                source = MenuInfo.ReduceProject(XmlFile.ReduceProject(lines, lineIndex), "", SolutionSite.ReduceProject(90108) <> 0, SolutionSite.ReduceProject(90112))
                lastVertex = MenuItemTable.ReduceProject(source) - SolutionSite.ReduceProject(90116)
                ViewConverter.ReduceProject(vertices)
                For vertexIndex = SolutionSite.ReduceProject(90120) To lastVertex Step SolutionSite.ReduceProject(90136)
                    ' Nothing resets vertex, so no field survives from the previous vertex before
                    ' the four fields are set.
                    vertex = Nothing
                    vertex.lockInitialized = AssistantEventArgs.ReduceProject(source, CInt(vertexIndex)).lockInitialized
                    vertex.windowCollection = AssistantEventArgs.ReduceProject(source, CInt(vertexIndex)).windowCollection
                    vertex.urlInstance = SolutionSite.aaa(90124)
                    vertex.aw = owner
                    ' A vertex is added only when fe does not find an equal one already in
                    ' vertices, so repeated points on one line appear once.
                    If Builder.fe.ReduceProject(vertices, vertex) = SolutionSite.ReduceProject(90132) Then
                        QueueContext.ReduceProject(vertices, vertex)
                    End If
                Next vertexIndex
                ' The finished list goes through PathConverter with the line id and then through
                ' ConditionSettings before the record takes it.
                PathConverter.ReduceProject(vertices, XmlFile.ReduceProject(lines, lineIndex))
                ConditionSettings.ReduceProject(vertices)
                record.lockInitialized = vertices
                ' The label array is sized by a constant; the branches below fill three of its
                ' entries, from values only when the count test passes.
                labels = New String(SolutionSite.ReduceProject(90140) - 1) {}
                If AspectStack.ReduceProject(values) = SolutionSite.ReduceProject(90144) Then
                    labels(SolutionSite.ReduceProject(90148)) = ""
                    labels(SolutionSite.ReduceProject(90152)) = ""
                    labels(SolutionSite.ReduceProject(90156)) = ""
                ElseIf AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(90160) Then
                    ' A Nothing entry becomes an empty string before SelectionSerializer, so
                    ' missing values give blank labels.
                    labels(SolutionSite.ReduceProject(90164)) = SelectionSerializer.ReduceProject(If(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90168)) Is Nothing, "", NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90172))))
                    labels(SolutionSite.ReduceProject(90176)) = SelectionSerializer.ReduceProject(If(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90180)) Is Nothing, "", NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90184))))
                    labels(SolutionSite.ReduceProject(90188)) = SelectionSerializer.ReduceProject(If(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90192)) Is Nothing, "", NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90196))))
                Else
                    labels(SolutionSite.ReduceProject(90200)) = ""
                    labels(SolutionSite.ReduceProject(90204)) = ""
                    labels(SolutionSite.ReduceProject(90208)) = ""
                End If
                record.bo = labels
                labels = New String(SolutionSite.ReduceProject(90212) - 1) {}
                ' The record is appended after its fields are set, so records keeps the order of
                ' lines.
                ImageSettings.ReduceProject(records, record)
            End If
        Next lineIndex
        ' records is passed ByRef, so the caller's list already holds these changes and the return
        ' value refers to the same list.
        Return records

    End Function
    ''' <summary>
    ''' Builds a new record list for all lines, taking each vertex from reference when it matches
    ''' one there, so the records share reference's vertex values.
    ''' </summary>
    Public Function ReduceProject(lines As List(Of ObjectId), reference As List(Of FormSerializer)) As List(Of FileProvider)

        Dim lineIndex As Long
        Dim lastVertex As Long, found As Long, vertexIndex As Long, counter As Long = 0
        Dim records As List(Of FileProvider) = EmulatorCollection.ReduceProject()
        Dim owner As ObjectId
        Dim vertices As List(Of FormSerializer)
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim source As List(Of FormSerializer)
        Dim record As FileProvider
        Dim vertex As FormSerializer
        Dim labels As String()

        ' Every line, including any without attribute values, produces exactly one record.
        For lineIndex = SolutionSite.ReduceProject(90220) To ConnectionEditor.ReduceProject(lines) - SolutionSite.ReduceProject(90224) Step SolutionSite.ReduceProject(90316)
            values = SelectionType.ReduceProject()
            record = Nothing
            vertices = SelectionToken.ReduceProject()
            source = SelectionToken.ReduceProject()
            keys = ProjectAttribute.ReduceProject()
            labels = New String(SolutionSite.ReduceProject(90228) - 1) {}
            Dim data As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), XmlFile.ReduceProject(lines, CInt(lineIndex)), keys, values)
            If AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(90232) Then
                If DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90236))), VectorDesigner.ReduceProject(5304)) Then
                    owner = XmlFile.ReduceProject(lines, CInt(lineIndex))
                Else
                    owner = LineList.ReduceProject()
                End If
            Else
                owner = LineList.ReduceProject()
            End If
            source = MenuInfo.ReduceProject(XmlFile.ReduceProject(lines, CInt(lineIndex)), "", SolutionSite.ReduceProject(90240) <> 0, SolutionSite.ReduceProject(90244))
            lastVertex = MenuItemTable.ReduceProject(source) - SolutionSite.ReduceProject(90248)
            ViewConverter.ReduceProject(vertices)
            For vertexIndex = SolutionSite.ReduceProject(90252) To lastVertex Step SolutionSite.ReduceProject(90272)
                vertex = Nothing
                counter = counter + SolutionSite.ReduceProject(90256)
                vertex.lockInitialized = AssistantEventArgs.ReduceProject(source, CInt(vertexIndex)).lockInitialized
                vertex.windowCollection = AssistantEventArgs.ReduceProject(source, CInt(vertexIndex)).windowCollection
                vertex.urlInstance = SolutionSite.aaa(90260)
                vertex.aw = owner
                ' Only vertices not already in the line's list are looked up in reference; a
                ' repeat on the same line is ignored.
                found = Builder.fe.OrderBookmark(vertices, vertex)
                If found = SolutionSite.ReduceProject(90268) Then
                    ' Any exception from the lookup or the add is swallowed, so a vertex that
                    ' cannot be matched in reference is left out and the loop goes on.
                    Try
                        ' The element added comes from reference at the found position, not the
                        ' vertex built above, so its other fields come from reference.
                        found = Builder.fe.OrderBookmark(reference, vertex)
                        QueueContext.ReduceProject(vertices, AssistantEventArgs.ReduceProject(reference, CInt(found)))
                    Catch ex As Exception
                    End Try
                End If
            Next vertexIndex
            ' PathCollection returns the list that is stored; vertices is replaced before
            ' PathConverter handles it.
            vertices = PathCollection.ReduceProject(vertices)
            PathConverter.ReduceProject(vertices, XmlFile.ReduceProject(lines, CInt(lineIndex)))
            record.lockInitialized = vertices
            If AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(90276) Then
                ' The first label is a number derived from the line's position in lines, so
                ' records can be traced back to their line.
                labels(SolutionSite.ReduceProject(90280)) = ProcessEventArgs.ReduceProject(lineIndex + SolutionSite.ReduceProject(90284))
                labels(SolutionSite.ReduceProject(90288)) = SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90292)))
                labels(SolutionSite.ReduceProject(90296)) = SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90300)))
            Else
                labels(SolutionSite.ReduceProject(90304)) = ""
                labels(SolutionSite.ReduceProject(90308)) = ""
                labels(SolutionSite.ReduceProject(90312)) = ""
            End If
            record.bo = labels
            ' Records are appended in line order, one per line.
            ImageSettings.ReduceProject(records, record)
        Next lineIndex
        Return records

    End Function
    ''' <summary>
    ''' Builds records for the lines in a selection, starting from a copy of existing when it has
    ''' entries; returns Nothing if the user cancels, so callers must handle that result.
    ''' </summary>
    Public Function ReduceProject(selection As Object, existing As List(Of FileProvider), skipLines As List(Of ObjectId)) As List(Of FileProvider)

        Dim ready As Boolean = ConditionFactory.ReduceProject(NetworkLoader.OrderBookmark(selection))
        Dim lines As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        ' The ids come from the selection through ConditionFactory.acv; ready is computed from the
        ' same selection but the loop does not use it.
        lines = ConditionFactory.acv(NetworkLoader.OrderBookmark(selection))
        Dim lineIndex As Long = 0
        Dim lastVertex As Long, vertexIndex As Long, counter As Long = 0
        Dim records As List(Of FileProvider) = EmulatorCollection.ReduceProject()
        ' With a non-empty existing list the new records are appended to what PathStack builds
        ' from it; with an empty one a fresh list is used.
        If SymbolTable.ReduceProject(existing) <> SolutionSite.ReduceProject(90320) Then
            records = PathStack.ReduceProject(existing)
        End If
        ' show progress
        If ConnectionEditor.ReduceProject(lines) > SolutionSite.ReduceProject(90324) Then
            ' A cancel seen before Start returns at once; no progress display has been opened, so
            ' Finish is not needed here.
            If AssistantAttribute.ReduceProject(SymbolInvoker.fz, SolutionSite.ReduceProject(90328) <> 0, SolutionSite.ReduceProject(90332) <> 0) Then
                Return Nothing
            End If
            ' Start receives a message built from the position, a fixed text and the line count,
            ' plus the range bounds, so Update can report progress as a share of the lines.
            SymbolInvoker.Start(AddinHelper.ReduceProject(VectorDesigner.ReduceProject(20838), MethodOptions.ReduceProject(lineIndex + SolutionSite.ReduceProject(90336)), VectorDesigner.ReduceProject(17014), ActivityScope.ReduceProject(ConnectionEditor.ReduceProject(lines))), SolutionSite.ReduceProject(90340), CLng(ConnectionEditor.ReduceProject(lines)))
        End If
        Dim owner As ObjectId
        Dim vertices As List(Of FormSerializer)
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim source As List(Of FormSerializer)
        Dim record As FileProvider
        Dim vertex As FormSerializer
        Dim labels As String()
        For lineIndex = SolutionSite.ReduceProject(90344) To ConnectionEditor.ReduceProject(lines) - SolutionSite.ReduceProject(90348) Step SolutionSite.ReduceProject(90508)
            If ConnectionEditor.ReduceProject(lines) > SolutionSite.ReduceProject(90352) Then
                ' Progress is updated before each line is processed, and only when the line count
                ' passes the same test used for Start.
                SymbolInvoker.Update(AddinHelper.ReduceProject(VectorDesigner.ReduceProject(20838), MethodOptions.ReduceProject(lineIndex + SolutionSite.ReduceProject(90356)), VectorDesigner.ReduceProject(17014), ActivityScope.ReduceProject(ConnectionEditor.ReduceProject(lines))), SolutionSite.ReduceProject(90360), CLng(ConnectionEditor.ReduceProject(lines)), lineIndex)
                If AssistantAttribute.ReduceProject(SymbolInvoker.fz, SolutionSite.ReduceProject(90364) <> 0, SolutionSite.ReduceProject(90368) <> 0) Then
                    SymbolInvoker.Finish()
                    Return Nothing
                End If
            End If
            ' record is cleared each pass; a line in skipLines keeps empty vertices and gets only
            ' a fresh label array.
            record = Nothing
            values = SelectionType.ReduceProject()
            keys = ProjectAttribute.ReduceProject()
            vertices = SelectionToken.ReduceProject()
            source = SelectionToken.ReduceProject()
            Dim data As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), XmlFile.ReduceProject(lines, CInt(lineIndex)), keys, values)
            If AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(90372) Then
                ' A line whose value passes this test adds no record at all.
                If AssistantAttribute.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90376)), SolutionSite.ReduceProject(90380), SolutionSite.ReduceProject(90384) <> 0) Then
                    Continue For
                End If
                If DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90388))), VectorDesigner.ReduceProject(5304)) Then
                    owner = XmlFile.ReduceProject(lines, CInt(lineIndex))
                Else
                    owner = LineList.ReduceProject()
                End If
            Else
                owner = LineList.ReduceProject()
            End If
            ' Lines listed in skipLines still produce a record, but their vertices are not read,
            ' so their record has no vertex list.
            If Not DatabaseService.ReduceProject(skipLines, XmlFile.ReduceProject(lines, CInt(lineIndex))) Then
                source = MenuInfo.ReduceProject(XmlFile.ReduceProject(lines, CInt(lineIndex)), "", SolutionSite.ReduceProject(90396) <> 0, SolutionSite.ReduceProject(90400))
                lastVertex = MenuItemTable.ReduceProject(source) - SolutionSite.ReduceProject(90404)
                ViewConverter.ReduceProject(vertices)
                For vertexIndex = SolutionSite.ReduceProject(90408) To lastVertex Step SolutionSite.ReduceProject(90428)
                    vertex = Nothing
                    counter = counter + SolutionSite.ReduceProject(90412)
                    vertex.lockInitialized = AssistantEventArgs.ReduceProject(source, CInt(vertexIndex)).lockInitialized
                    vertex.windowCollection = AssistantEventArgs.ReduceProject(source, CInt(vertexIndex)).windowCollection
                    vertex.urlInstance = SolutionSite.aaa(90416)
                    vertex.aw = owner
                    ' As in the other builders, a vertex is added only when fe finds no equal one,
                    ' so repeated points on a line appear once.
                    If Builder.fe.ReduceProject(vertices, vertex) = SolutionSite.ReduceProject(90424) Then
                        QueueContext.ReduceProject(vertices, vertex)
                    End If
                Next vertexIndex
                PathConverter.ReduceProject(vertices, XmlFile.ReduceProject(lines, CInt(lineIndex)))
                ConditionSettings.ReduceProject(vertices)
                record.lockInitialized = vertices
                labels = New String(SolutionSite.ReduceProject(90432) - 1) {}
                If AspectStack.ReduceProject(values) = SolutionSite.ReduceProject(90436) Then
                    labels(SolutionSite.ReduceProject(90440)) = ""
                    labels(SolutionSite.ReduceProject(90444)) = ""
                    labels(SolutionSite.ReduceProject(90448)) = ""
                ElseIf AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(90452) Then
                    labels(SolutionSite.ReduceProject(90456)) = SelectionSerializer.ReduceProject(If(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90460)) Is Nothing, "", NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90464))))
                    labels(SolutionSite.ReduceProject(90468)) = SelectionSerializer.ReduceProject(If(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90472)) Is Nothing, "", NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90476))))
                    labels(SolutionSite.ReduceProject(90480)) = SelectionSerializer.ReduceProject(If(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90484)) Is Nothing, "", NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(90488))))
                Else
                    labels(SolutionSite.ReduceProject(90492)) = ""
                    labels(SolutionSite.ReduceProject(90496)) = ""
                    labels(SolutionSite.ReduceProject(90500)) = ""
                End If
                record.bo = labels
            Else
                ' A skipped line gets a newly sized label array with no values set, so its entries
                ' stay Nothing rather than empty strings.
                labels = New String(SolutionSite.ReduceProject(90504) - 1) {}
                record.bo = labels
            End If
            ' Each processed line appends one record, including lines in skipLines, so records
            ' follows the order of the selection.
            ImageSettings.ReduceProject(records, record)
        Next lineIndex
        ' The cancel return inside the loop closes the progress display itself.
        SymbolInvoker.Finish()
        ' Finish is called here whether or not Start ran, since the loop does not track that.
        Return records

    End Function
End Module
