' ServerDictionary's two numbering steps, after the same two steps of 004's twin module ImageService.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ServerDictionary

    ''' <summary>
    ''' With new or existing data to be numbered afresh (the editor's rbtNewXdata or rbtExistXdata),
    ''' empties the label, area and name fields (7, 12, 21, 24) of each site's data, and of its inner
    ''' sites'. A site whose data can't be read or written is passed over.
    ''' </summary>
    Private Sub OrderBookmark(ByVal sites As List(Of WindowSite), ByVal editor As PartitionEditor)
        If editor.rbtNewXdata.Checked Or editor.rbtExistXdata.Checked Then
            For Each site As WindowSite In sites
                Try
                    Dim codes As New List(Of Integer)
                    Dim values As New List(Of Object)
                    FormQueue.ReduceProject(CType(site.lockInitialized, ObjectId), codes, values)
                    If values.Count > 2 Then
                        values(7) = ""
                        values(12) = 0
                        values(21) = ""
                        values(24) = ""
                    End If
                    FormQueue.WriteXData(CType(site.lockInitialized, ObjectId), codes, values)
                    If site.ChildList.Count > 0 Then OrderBookmark(site.ChildList, editor)
                Catch ex As System.Exception
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Makes room for count new tables from start: when a label of the kind's group already holds
    ''' a table number from start to start + count - 1, every label of the group numbered from start
    ''' on is moved up by count (NodeInfo's label shift), in field 7 and in field 21.
    ''' </summary>
    Private Sub ReduceProject(ByVal count As Long, ByVal start As Long, ByVal prefix As String, ByVal editor As PartitionEditor)
        Dim groupName As String = GroupOfKind(editor)
        ConditionFactory.ReduceProject(groupName)
        Dim ids As List(Of ObjectId) = ConditionFactory.acv(groupName)
        Dim collides As Boolean = False
        For Each id As ObjectId In ids
            Try
                Dim codes As New List(Of Integer)
                Dim values As New List(Of Object)
                FormQueue.ReduceProject(id, codes, values)
                If codes.Count > 2 Then
                    Dim label As String = CStr(values(7))
                    If label.Contains(prefix) Then
                        Dim number As Long = NodeInfo.ReduceProject(label, prefix) - 1
                        If number <= count + start - 1 And number >= start Then collides = True
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
        If Not collides Then Exit Sub
        For Each id As ObjectId In ids
            Try
                Dim codes As New List(Of Integer)
                Dim values As New List(Of Object)
                FormQueue.ReduceProject(id, codes, values)
                If codes.Count > 2 Then
                    Dim label As String = CStr(values(7))
                    If InStr(label, prefix) > 0 AndAlso NodeInfo.ReduceProject(label, prefix) - 1 >= start Then
                        values(7) = NodeInfo.ReduceProject(label, prefix, count)
                        values(21) = values(7)
                        FormQueue.WriteXData(id, codes, values)
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' The group of the kind chosen in the editor, read from the settings by the rule (and the
    ''' table entries) of ReduceProject(methodName, editor), which picks the same group for the same
    ''' kind.
    ''' </summary>
    Private Function GroupOfKind(ByVal editor As PartitionEditor) As String
        Dim arguments As Object() = New Object(SolutionSite.ReduceProject(69244) - 1) {}
        arguments(SolutionSite.ReduceProject(69248)) = SolutionSite.ReduceProject(69252)
        Dim path As String = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, arguments, Nothing))
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69256) Then
            arguments = New Object(SolutionSite.ReduceProject(69260) - 1) {}
            arguments(SolutionSite.ReduceProject(69264)) = SolutionSite.ReduceProject(69268)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, arguments, Nothing))
        End If
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69272) Then
            arguments = New Object(SolutionSite.ReduceProject(69276) - 1) {}
            arguments(SolutionSite.ReduceProject(69280)) = SolutionSite.ReduceProject(69284)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, arguments, Nothing))
        End If
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69288) Then
            arguments = New Object(SolutionSite.ReduceProject(69292) - 1) {}
            arguments(SolutionSite.ReduceProject(69296)) = SolutionSite.ReduceProject(69300)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, arguments, Nothing))
        End If
        If CommandEventArgs.ReduceProject(editor.TypeParcel) = SolutionSite.ReduceProject(69304) Then
            arguments = New Object(SolutionSite.ReduceProject(69308) - 1) {}
            arguments(SolutionSite.ReduceProject(69312)) = SolutionSite.ReduceProject(69316)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, arguments, Nothing))
        End If
        Return path
    End Function

End Module
