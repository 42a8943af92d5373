' FormContext's members that it calls and no file of any part holds, written from 004's ImageService (its twin; LineInfo is
' frmTabOrder): the clearing of labels and the renumbering of labels in the way of a new range.

Partial Module FormContext
    ''' <summary>
    ''' When either XData option (rbtNewXdata, rbtExistXdata) is checked, empties fields 7, 12, 21
    ''' and 24 of each item's record and of its children's; errors are passed over.
    ''' </summary>
    Public Sub CloseToolbox(ByVal items As List(Of OutlineSettings), ByVal info As LineInfo)
        On Error Resume Next
        Dim item As OutlineSettings
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        If info.rbtNewXdata.Checked Or info.rbtExistXdata.Checked Then
            For index As Integer = 0 To items.Count - 1
                item = items.Item(index)
                codes = New List(Of Integer)
                values = New List(Of Object)
                FunctionLayout.GetTableLayout(CType(item.pathPosition, Teigha.DatabaseServices.ObjectId), codes, values)
                If values.Count > 2 Then
                    values.Item(7) = ""
                    values.Item(12) = 0
                    values.Item(21) = ""
                    values.Item(24) = ""
                End If
                FunctionLayout.SetTableLayout(CType(item.pathPosition, Teigha.DatabaseServices.ObjectId), codes, values)
                If item.NavigateReference().Count > 0 Then CloseToolbox(item.NavigateReference(), info)
            Next
        End If
    End Sub

    ''' <summary>
    ''' When labels with prefix in the group of the chosen scheme (settings slot 25; 71 for schemes 3
    ''' and 4, 58 for 5, 57 for 6) carry numbers in counter..counter+count-1, every label numbered
    ''' from counter onward is moved up by count.
    ''' </summary>
    Public Sub NavigateReference(ByVal count As Integer, ByRef counter As Long, ByVal prefix As String, ByVal info As LineInfo)
        Dim codes As New List(Of Integer)
        Dim values As New List(Of Object)
        Dim ids As List(Of Teigha.DatabaseServices.ObjectId)
        Dim used As New List(Of Object)
        Dim k As Integer
        Dim label As String
        Dim number As Long
        Dim clash As Boolean = False
        Dim groupName As String = CStr(AssemblySet.ep(25))
        If info.TypeParcel.SelectedIndex = 3 Then groupName = CStr(AssemblySet.ep(71))
        If info.TypeParcel.SelectedIndex = 4 Then groupName = CStr(AssemblySet.ep(71))
        If info.TypeParcel.SelectedIndex = 5 Then groupName = CStr(AssemblySet.ep(58))
        If info.TypeParcel.SelectedIndex = 6 Then groupName = CStr(AssemblySet.ep(57))
        BitmapTable.NavigateCondition(groupName)
        ids = BitmapTable.acn(groupName)
        For k = 0 To ids.Count - 1
            FunctionLayout.GetTableLayout(ids.Item(k), codes, values)
            On Error Resume Next
            If codes.Count > 2 Then
                label = values.Item(7)
                If label.Contains(prefix) Then
                    number = ToolboxEditor.NavigateCondition(label, prefix) - 1
                    If Err.Number = 0 And number <= count + counter - 1 And number >= counter Then
                        clash = True
                        If Not used.Contains(number) Then used.Add(number)
                    End If
                End If
            End If
        Next
        If clash Then
            For k = 0 To ids.Count - 1
                FunctionLayout.GetTableLayout(ids.Item(k), codes, values)
                On Error Resume Next
                If codes.Count > 2 Then
                    label = values.Item(7)
                    If InStr(label, prefix) > 0 Then
                        number = ToolboxEditor.NavigateCondition(label, prefix) - 1
                        If Err.Number = 0 And number >= counter Then
                            values.Item(7) = ToolboxEditor.NavigateCondition(label, prefix, CLng(count))
                            values.Item(21) = values.Item(7)
                            FunctionLayout.SetTableLayout(ids.Item(k), codes, values)
                        End If
                    End If
                End If
            Next
        End If
    End Sub
End Module
