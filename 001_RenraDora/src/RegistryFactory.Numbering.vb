' RegistryFactory's numbering members, after DiskScope in part 004.

Partial Module RegistryFactory

    ''' <summary>
    ''' The index of the first point whose X, Y lies within 0.05 of point's origin (logSet, outputID),
    ''' or -1 (DiskScope.FindPointByOrigin). That match can be the point itself.
    ''' </summary>
    Friend Function OrderBookmark(ByVal points As List(Of AssemblyScope), ByVal point As AssemblyScope) As Integer
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim tolerance As Double = 0.05
            Dim index As Integer
            On Error Resume Next
            If points.Count <> 0 Then
                For index = 0 To points.Count - 1
                    If Math.Abs(point.logSet - points(index).lockInitialized) < tolerance And Math.Abs(point.outputID - points(index).windowCollection) < tolerance Then
                        Return index
                    End If
                Next
            End If
            Return -1
        End If
        Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
        Return -1
    End Function

    ''' <summary>
    ''' The smallest positive number not used by kind 1 points or by plain-numbered kind 0 points;
    ''' 1, 2, 4 give 3, and 1, 2, 3 give 4; none give 1 (DiskScope.GetFirstFreeNumber). -1 after
    ''' the registration window when no licence holds.
    ''' </summary>
    Friend Function ReduceProject(ByVal points As List(Of AssemblyScope)) As Integer
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim numbers As New List(Of Integer)
            Dim index As Integer
            On Error Resume Next
            If points.Count <> 0 Then
                For index = 0 To points.Count - 1
                    Dim plainNumber As Boolean = Not (FormInvoker.abh(points(index).au) = 0) And points(index).aq = 0
                    If plainNumber Or points(index).aq = 1 Then
                        numbers.Add(Convert.ToInt32(points(index).au))
                    End If
                Next
            End If
            ' Duplicates are removed and the list sorted, so the highest number is last.
            numbers = numbers.Distinct.ToList
            numbers.Sort()
            If numbers.Count = 0 Then
                Return 1
            End If
            For index = 1 To numbers(numbers.Count - 1)
                If Not numbers.Contains(index) Then
                    Return index
                End If
            Next
            Return numbers(numbers.Count - 1) + 1
        End If
        Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
        Return -1
    End Function

    ''' <summary>
    ''' The outlines of items that share at least one vertex (within 0.05) with table, each listed
    ''' once (DiskScope.GetAdjacentParcels). Nothing after the registration window when no licence
    ''' holds.
    ''' </summary>
    Friend Function ReduceProject(ByVal items As List(Of MenuItemSerializer), ByVal table As StubTable) As List(Of MenuItemSerializer)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim result As New List(Of MenuItemSerializer)
            Dim tolerance As Double = 0.05
            Dim vertex, otherVertex As AssemblyScope
            Dim other As MenuItemSerializer
            On Error Resume Next
            If items.Count <> 0 Then
                For vertexIndex As Integer = 0 To table.Points.Count - 1
                    vertex = table.Points(vertexIndex)
                    For itemIndex As Integer = 0 To items.Count - 1
                        other = items(itemIndex)
                        For otherIndex As Integer = 0 To other.lockInitialized.Count - 1
                            otherVertex = other.lockInitialized(otherIndex)
                            If Math.Abs(vertex.lockInitialized - otherVertex.lockInitialized) < tolerance And Math.Abs(vertex.windowCollection - otherVertex.windowCollection) < tolerance Then
                                If Not ContainsOutline(result, other) Then
                                    result.Add(other)
                                End If
                                Exit For
                            End If
                        Next
                    Next
                Next
            End If
            Return result
        End If
        Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
        Return Nothing
    End Function

    ''' <summary>
    ''' The outlines of items that have a vertex at vertex (within 0.05), each with its points
    ''' reordered to start at that vertex (DiskScope.GetParcelsAtPoint). Nothing after the
    ''' registration window when no licence holds.
    ''' </summary>
    Friend Function ReduceProject(ByVal items As List(Of MenuItemSerializer), ByVal vertex As AssemblyScope) As List(Of MenuItemSerializer)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim result As New List(Of MenuItemSerializer)
            Dim tolerance As Double = 0.05
            Dim otherVertex As AssemblyScope
            Dim other As MenuItemSerializer
            On Error Resume Next
            If items.Count <> 0 Then
                For itemIndex As Integer = 0 To items.Count - 1
                    other = items(itemIndex)
                    For otherIndex As Integer = 0 To other.lockInitialized.Count - 1
                        otherVertex = other.lockInitialized(otherIndex)
                        If Math.Abs(vertex.lockInitialized - otherVertex.lockInitialized) < tolerance And Math.Abs(vertex.windowCollection - otherVertex.windowCollection) < tolerance Then
                            If Not ContainsOutline(result, other) Then
                                other.lockInitialized = FormInvoker.ReduceProject(other.lockInitialized, otherIndex)
                                result.Add(other)
                            End If
                            Exit For
                        End If
                    Next
                Next
            End If
            Return result
        End If
        Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
        Return Nothing
    End Function

    ''' <summary>True when items holds an outline with the same entity (bo) as item (FunctionResolver.yj in part 004).</summary>
    Private Function ContainsOutline(ByVal items As List(Of MenuItemSerializer), ByVal item As MenuItemSerializer) As Boolean
        For index As Integer = 0 To items.Count - 1
            If items(index).bo.Equals(item.bo) Then
                Return True
            End If
        Next
        Return False
    End Function

End Module
