' The parcel lists and group helpers of the parcel forms and TemplateProvider, after the same jobs of 004's modules DiskScope, ViewStack and FuncForGroup.
Imports Autodesk.AutoCAD.DatabaseServices
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Application

Partial Module TemplateProvider

    ''' <summary>
    ''' The data list that a parcel carries under the part's data name (the name frmSaveXml
    ''' reads a part's data under). Field 7 is the parcel's label, field 17 marks a parcel that
    ''' only the full lists show.
    ''' </summary>
    Private Function ParcelData(ByVal id As ObjectId) As List(Of Object)
        Return FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), id, Nothing, Nothing)
    End Function

    ''' <summary>
    ''' The label without its running number: it ends at the first 8414 marker, else at the first
    ''' 10531 marker, else at the first 7753 marker, else at its end. The markers are tried in this
    ''' order, not by position.
    ''' </summary>
    Private Function ParcelName(ByVal label As String) As String
        Dim position As Integer = label.IndexOf(VectorDesigner.ReduceProject(8414))
        If position = -1 Then position = label.IndexOf(VectorDesigner.ReduceProject(10531))
        If position = -1 Then position = label.IndexOf(VectorDesigner.ReduceProject(7753))
        If position = -1 Then position = label.Length
        Return label.Substring(0, position)
    End Function

    ''' <summary>
    ''' The table number of a label made with prefix: the label is cut at its last 7753 marker and
    ''' NodeInfo reads the number after prefix, counted from 0.
    ''' </summary>
    Private Function LabelTable(ByVal label As String, ByVal prefix As String) As Long
        Dim position As Integer = label.LastIndexOf(VectorDesigner.ReduceProject(7753))
        If position = -1 Then position = label.Length
        Return NodeInfo.ReduceProject(label.Substring(0, position), prefix) - 1
    End Function

    ''' <summary>
    ''' The table numbers of the members of groupName whose label holds prefix, each once, sorted.
    ''' The group is made first when it is missing. A member whose data can't be read is skipped.
    ''' </summary>
    Friend Function GetParcelValues(ByVal prefix As String, ByVal groupName As String) As List(Of Object)
        Dim numbers As New List(Of Object)
        ConditionFactory.ReduceProject(groupName)
        For Each id As ObjectId In ConditionFactory.acv(groupName)
            Try
                Dim data As List(Of Object) = ParcelData(id)
                If data.Count >= 2 Then
                    Dim label As String = CStr(data(7))
                    If InStr(label, prefix) > 0 Then
                        Dim number As Long = LabelTable(label, prefix)
                        If Not numbers.Contains(number) Then numbers.Add(number)
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
        If numbers.Count <> 0 Then
            Dim sorted As Object() = numbers.ToArray
            NodeInfo.ReduceProject(sorted, 0, numbers.Count - 1)
            numbers.Clear()
            numbers.AddRange(sorted)
        End If
        Return numbers
    End Function

    ''' <summary>
    ''' The names of the members of groupName whose label does not hold prefix, each once, in
    ''' OrderBookmark (sort key) order. Without includeAll, members whose field 17 is 1 are left out.
    ''' </summary>
    Friend Function GetParcelValues(ByVal prefix As String, ByVal groupName As String, ByVal includeAll As Boolean) As List(Of Object)
        Dim names As New List(Of Object)
        ConditionFactory.ReduceProject(groupName)
        For Each id As ObjectId In ConditionFactory.acv(groupName)
            Try
                Dim data As List(Of Object) = ParcelData(id)
                If data.Count >= 2 Then
                    If Not includeAll AndAlso data(17) = 1 Then Continue For
                    Dim label As String = CStr(data(7))
                    If label <> "" AndAlso InStr(label, prefix) <= 0 Then
                        Dim name As String = ParcelName(label)
                        If Not names.Contains(name) Then names.Add(name)
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
        names.Sort(Function(first As Object, second As Object) OrderBookmark(CStr(first)).CompareTo(OrderBookmark(CStr(second))))
        Return names
    End Function

    ''' <summary>
    ''' The members of groupName whose label holds prefix: all of them with tableNumber -1, else
    ''' those whose table number equals tableNumber.
    ''' </summary>
    Friend Function GetParcelBlockIds(ByVal prefix As String, ByVal groupName As String, ByVal tableNumber As Integer) As List(Of ObjectId)
        Dim ids As New List(Of ObjectId)
        ConditionFactory.ReduceProject(groupName)
        For Each id As ObjectId In ConditionFactory.acv(groupName)
            Try
                Dim data As List(Of Object) = ParcelData(id)
                If data.Count >= 2 Then
                    Dim label As String = CStr(data(7))
                    If InStr(label, prefix) > 0 Then
                        If tableNumber = -1 OrElse tableNumber = LabelTable(label, prefix) Then ids.Add(id)
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
        Return ids
    End Function

    ''' <summary>
    ''' The members of groupName whose label does not hold prefix, walked from the last: all of them
    ''' when parcelName is "", else those whose name equals parcelName. Without includeAll, members
    ''' whose field 17 is 1 are left out.
    ''' </summary>
    Friend Function GetParcelBlockIds(ByVal prefix As String, ByVal groupName As String, ByVal includeAll As Boolean, ByVal parcelName As String) As List(Of ObjectId)
        Dim ids As New List(Of ObjectId)
        ConditionFactory.ReduceProject(groupName)
        Dim members As List(Of ObjectId) = ConditionFactory.acv(groupName)
        For i As Integer = members.Count - 1 To 0 Step -1
            Try
                Dim data As List(Of Object) = ParcelData(members(i))
                If data.Count >= 2 Then
                    If Not includeAll AndAlso data(17) = 1 Then Continue For
                    Dim label As String = CStr(data(7))
                    If label <> "" AndAlso InStr(label, prefix) <= 0 Then
                        If parcelName = "" OrElse parcelName = ParcelName(label) Then ids.Add(members(i))
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
        Return ids
    End Function

    ''' <summary>
    ''' The sites whose label holds prefix and whose table number equals tableNumber (all of them
    ''' with -1).
    ''' </summary>
    Friend Function OrderBookmark(ByVal prefix As String, ByVal sites As List(Of WindowSite), ByVal tableNumber As Integer) As List(Of WindowSite)
        Dim found As New List(Of WindowSite)
        For Each site As WindowSite In sites
            Try
                Dim data As List(Of Object) = ParcelData(CType(site.lockInitialized, ObjectId))
                If data.Count >= 2 Then
                    Dim label As String = CStr(data(7))
                    If InStr(label, prefix) > 0 Then
                        If tableNumber = -1 OrElse tableNumber = LabelTable(label, prefix) Then found.Add(site)
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
        Return found
    End Function

    ''' <summary>
    ''' The sites whose label does not hold prefix: all of them when parcelName is "", else those
    ''' whose name equals parcelName.
    ''' </summary>
    Friend Function ReduceProject(ByVal prefix As String, ByVal sites As List(Of WindowSite), ByVal parcelName As String) As List(Of WindowSite)
        Dim found As New List(Of WindowSite)
        For Each site As WindowSite In sites
            Try
                Dim data As List(Of Object) = ParcelData(CType(site.lockInitialized, ObjectId))
                If data.Count >= 2 Then
                    Dim label As String = CStr(data(7))
                    If InStr(label, prefix) <= 0 Then
                        If parcelName = "" OrElse parcelName = ParcelName(label) Then found.Add(site)
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
        Return found
    End Function

    ''' <summary>Whether the list already holds an outline of the same object.</summary>
    Private Function HoldsOutline(ByVal outlines As List(Of FileProvider), ByVal outline As FileProvider) As Boolean
        For Each item As FileProvider In outlines
            If Object.Equals(item.bo, outline.bo) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The outlines of the list that share at least one vertex with the site, each once. Vertices
    ''' match when both coordinates differ by less than 0.05 (the tolerance of the same job in 004).
    ''' Without the licence flag the not-licensed dialog shows and Nothing is returned.
    ''' </summary>
    Friend Function ReduceProject(ByVal outlines As List(Of FileProvider), ByVal site As WindowSite) As List(Of FileProvider)
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If
        If Builder.fo Then
            Dim found As New List(Of FileProvider)
            For Each point As FormSerializer In site.ReduceProject()
                For Each outline As FileProvider In outlines
                    For Each other As FormSerializer In outline.lockInitialized
                        If Math.Abs(point.lockInitialized - other.lockInitialized) < 0.05 And Math.Abs(point.windowCollection - other.windowCollection) < 0.05 Then
                            If Not HoldsOutline(found, outline) Then found.Add(outline)
                            Exit For
                        End If
                    Next
                Next
            Next
            Return found
        End If
        ContextManager.ReduceProject(New ToolboxSite())
        Return Nothing
    End Function

    ''' <summary>
    ''' The outlines of the list that have a vertex at the point, each once, with its vertices
    ''' rotated (NodeInfo) to start at that vertex. Tolerance and licence as above.
    ''' </summary>
    Friend Function ReduceProject(ByVal outlines As List(Of FileProvider), ByVal point As FormSerializer) As List(Of FileProvider)
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If
        If Builder.fo Then
            Dim found As New List(Of FileProvider)
            For Each outline As FileProvider In outlines
                For i As Integer = 0 To outline.lockInitialized.Count - 1
                    Dim other As FormSerializer = outline.lockInitialized(i)
                    If Math.Abs(point.lockInitialized - other.lockInitialized) < 0.05 And Math.Abs(point.windowCollection - other.windowCollection) < 0.05 Then
                        If Not HoldsOutline(found, outline) Then
                            outline.lockInitialized = NodeInfo.ReduceProject(outline.lockInitialized, i)
                            found.Add(outline)
                        End If
                        Exit For
                    End If
                Next
            Next
            Return found
        End If
        ContextManager.ReduceProject(New ToolboxSite())
        Return Nothing
    End Function

    ''' <summary>
    ''' The smallest positive number that no point of level 1, and no plain-numbered point of level
    ''' 0, holds: 1, 2, 4 give 3; 1, 2, 3 give 4; none give 1. Without the licence flag the
    ''' not-licensed dialog shows and -1 is returned.
    ''' </summary>
    Friend Function ReduceProject(ByVal points As List(Of FormSerializer)) As Integer
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If
        If Builder.fo Then
            Dim numbers As New List(Of Integer)
            For Each point As FormSerializer In points
                Try
                    If (NodeInfo.abh(point.au) <> 0 And point.aq = 0) Or point.aq = 1 Then numbers.Add(Convert.ToInt32(point.au))
                Catch ex As System.Exception
                End Try
            Next
            numbers = numbers.Distinct.ToList
            numbers.Sort()
            If numbers.Count = 0 Then Return 1
            For j As Integer = 1 To numbers(numbers.Count - 1)
                If Not numbers.Contains(j) Then Return j
            Next
            Return numbers(numbers.Count - 1) + 1
        End If
        ContextManager.ReduceProject(New ToolboxSite())
        Return -1
    End Function

    ''' <summary>
    ''' The index of the first point of the list within 0.05 of the point's origin (logSet and
    ''' outputID, the coordinates PageToken reads from the point block's attributes), or -1.
    ''' Without the licence flag the not-licensed dialog shows and -1 is returned.
    ''' </summary>
    Friend Function OrderBookmark(ByVal points As List(Of FormSerializer), ByVal point As FormSerializer) As Long
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If
        If Builder.fo Then
            For i As Integer = 0 To points.Count - 1
                If Math.Abs(point.logSet - points(i).lockInitialized) < 0.05 And Math.Abs(point.outputID - points(i).windowCollection) < 0.05 Then Return i
            Next
            Return -1
        End If
        ContextManager.ReduceProject(New ToolboxSite())
        Return -1
    End Function

End Module

Partial Module NodeInfo

    ''' <summary>
    ''' The table number in a label: the tail after the last 8408 or 8414 marker (the marker kept),
    ''' with prefix taken out, is scanned for its first run of digits, and that number plus 1 is
    ''' returned; 1 when the tail holds no digit.
    ''' </summary>
    Function ReduceProject(ByVal label As String, ByVal prefix As String) As Long
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim tail As String = ""
            Dim rest As String = label
            While rest <> ""
                Dim character As String = Right(rest, 1)
                tail = character & tail
                rest = Left(rest, Len(rest) - 1)
                If character = VectorDesigner.ReduceProject(8408) Or character = VectorDesigner.ReduceProject(8414) Then Exit While
            End While
            tail = Replace(tail, prefix, "")
            Dim digits As String = ""
            For Each character As Char In tail
                If Char.IsDigit(character) Then
                    digits &= character
                ElseIf digits <> "" Then
                    Exit For
                End If
            Next
            If digits = "" Then Return 1
            Return CLng(digits) + 1
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return -1
        End If
    End Function

    ''' <summary>
    ''' The number in a label read the second way: the tail after the last 8408, 8414 or 10531
    ''' marker (the marker kept), with prefix taken out, is read from its start; digits join and
    ''' 10531 markers are passed over, any other character ends the number. Returns that number plus
    ''' 1, or 1 when the tail starts with no digit.
    ''' </summary>
    Function OrderBookmark(ByVal label As String, ByVal prefix As String) As Long
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim tail As String = ""
            Dim rest As String = label
            While rest <> ""
                Dim character As String = Right(rest, 1)
                tail = character & tail
                rest = Left(rest, Len(rest) - 1)
                If character = VectorDesigner.ReduceProject(8408) Or character = VectorDesigner.ReduceProject(8414) Or character = VectorDesigner.ReduceProject(10531) Then Exit While
            End While
            tail = Replace(tail, prefix, "")
            Dim digits As String = ""
            For Each character As Char In tail
                If Char.IsDigit(character) Then
                    digits &= character
                ElseIf CStr(character) <> VectorDesigner.ReduceProject(10531) Then
                    Exit For
                End If
            Next
            If digits = "" Then Return 1
            Return CLng(digits) + 1
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return -1
        End If
    End Function

    ''' <summary>
    ''' The area of the sites less the area of their inner sites: NodeInfo's total over the list,
    ''' minus the total over each site's children.
    ''' </summary>
    Function ReduceProject(ByVal sites As WindowSite()) As Double
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim list As New List(Of WindowSite)(sites)
            Dim total As Double = ReduceProject(list)
            Dim inner As Double = 0
            For Each site As WindowSite In list
                Try
                    If site.ChildList.Count <> 0 Then inner += ReduceProject(site.ChildList)
                Catch ex As System.Exception
                End Try
            Next
            Return total - inner
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return -1
        End If
    End Function

    ''' <summary>The index of the point of points at vertex's place (Builder.fe), or -1.</summary>
    Friend Function abg(ByVal points As List(Of FormSerializer), ByVal vertex As FormSerializer) As Long
        Return Builder.fe.OrderBookmark(points, vertex)
    End Function

End Module

Partial Public Module ConditionFactory

    ''' <summary>
    ''' The outlines (polylines and circles) of the named group that are not erased; empty when no
    ''' group has that name.
    ''' </summary>
    Public Function SelectAll(ByVal name As Object) As List(Of ObjectId)
        Dim ids As New List(Of ObjectId)
        Dim db As Database = AcadApp.DocumentManager.MdiActiveDocument.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction
            Dim groups As DBDictionary = CType(trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            If groups.Contains(CStr(name)) Then
                Dim g As Group = CType(trans.GetObject(CType(groups(CStr(name)), ObjectId), OpenMode.ForRead), Group)
                For Each id As ObjectId In g.GetAllEntityIds
                    Dim ent As Entity = CType(trans.GetObject(id, OpenMode.ForRead, True), Entity)
                    If ent.IsErased Then Continue For
                    If TypeOf ent Is Polyline Or TypeOf ent Is Circle Then ids.Add(id)
                Next
            End If
            trans.Commit()
        End Using
        Return ids
    End Function

    ''' <summary>
    ''' Erases the objects of list and the object id (when given) that are not erased yet. With both
    ''' given, id is appended to the caller's list. Any failure ends the job; nothing is returned.
    ''' </summary>
    Public Function ReduceProject(ByVal list As List(Of ObjectId), ByVal id As ObjectId) As Object
        Try
            Dim db As Database = AcadApp.DocumentManager.MdiActiveDocument.Database
            Using trans As Transaction = db.TransactionManager.StartTransaction
                If list Is Nothing Then list = New List(Of ObjectId)
                If Not id.IsNull Then list.Add(id)
                For Each item As ObjectId In list
                    If item.IsNull Then Continue For
                    Dim ent As Entity = CType(trans.GetObject(item, OpenMode.ForWrite, True), Entity)
                    If ent IsNot Nothing AndAlso Not ent.IsErased Then ent.Erase()
                Next
                trans.Commit()
            End Using
        Catch ex As System.Exception
        End Try
        Return Nothing
    End Function

End Module
