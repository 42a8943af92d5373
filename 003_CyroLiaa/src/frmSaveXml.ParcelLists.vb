' The export form's two parcel lists (own parcels, whose label holds the prefix, and foreign ones), after the same two lists of 004's export form.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class frmSaveXml

    ''' <summary>
    ''' The members of groupName whose label holds prefix, one entry per table number (the number
    ''' NodeInfo reads after prefix in the label cut at its last 7753 marker), sorted by number.
    ''' Every member goes into its entry's ObjectIds; the first member whose attributes pass the
    ''' checks becomes MainObjectId, else the first one met. A member that can't be read is skipped.
    ''' </summary>
    Private Function GetAttributesFromFile(ByVal prefix As String, ByVal groupName As String) As List(Of ActivatorOptions)
        Dim items As New List(Of ActivatorOptions)
        ConditionFactory.ReduceProject(groupName)
        Dim settingsFilled As Boolean = IsSettingsFilled()
        For Each id As ObjectId In ConditionFactory.acv(groupName)
            Try
                Dim data As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), id, Nothing, Nothing)
                If data.Count >= 2 Then
                    Dim label As String = CStr(data(7))
                    If InStr(label, prefix) > 0 Then
                        Dim position As Integer = label.LastIndexOf(VectorDesigner.ReduceProject(7753))
                        If position = -1 Then position = label.Length
                        Dim number As Long = NodeInfo.ReduceProject(label.Substring(0, position), prefix) - 1
                        AddMember(items, number, id, settingsFilled)
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
        Return (From item As ActivatorOptions In items Order By CLng(item.Number)).ToList
    End Function

    ''' <summary>
    ''' The members of groupName with a label that does not hold prefix, one entry per parcel name
    ''' (the label up to its first 10531 marker, else 7753, else 8414), in sort-key order of the
    ''' name (TemplateProvider.OrderBookmark). Members and checks as in GetAttributesFromFile.
    ''' </summary>
    Private Function GetAttributesFromDb(ByVal prefix As String, ByVal groupName As String) As List(Of ActivatorOptions)
        Dim items As New List(Of ActivatorOptions)
        ConditionFactory.ReduceProject(groupName)
        Dim settingsFilled As Boolean = IsSettingsFilled()
        For Each id As ObjectId In ConditionFactory.acv(groupName)
            Try
                Dim data As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), id, Nothing, Nothing)
                If data.Count >= 2 Then
                    Dim label As String = CStr(data(7))
                    If label <> "" AndAlso InStr(label, prefix) <= 0 Then
                        Dim position As Integer = label.IndexOf(VectorDesigner.ReduceProject(10531))
                        If position = -1 Then position = label.IndexOf(VectorDesigner.ReduceProject(7753))
                        If position = -1 Then position = label.IndexOf(VectorDesigner.ReduceProject(8414))
                        If position = -1 Then position = label.Length
                        AddMember(items, label.Substring(0, position), id, settingsFilled)
                    End If
                End If
            Catch ex As System.Exception
            End Try
        Next
        items.Sort(Function(first As ActivatorOptions, second As ActivatorOptions) TemplateProvider.OrderBookmark(CStr(first.Number)).CompareTo(TemplateProvider.OrderBookmark(CStr(second.Number))))
        Return items
    End Function

    ''' <summary>
    ''' Adds the member to the entry of its number (a new entry when there is none yet). Validity is
    ''' only ever raised; Description and Code come from the first member with attributes.
    ''' </summary>
    Private Sub AddMember(ByVal items As List(Of ActivatorOptions), ByVal number As Object, ByVal id As ObjectId, ByVal settingsFilled As Boolean)
        Dim index As Integer = IndexOfNumber(items, number)
        Dim item As ActivatorOptions
        If index = -1 Then
            item = New ActivatorOptions With {.Number = number, .MainObjectId = id}
            items.Add(item)
        Else
            item = items(index)
        End If
        item.ObjectIds.Add(id)
        Dim values As List(Of Object) = TextFileQueue.lockInitialized.acp(id)
        If Not item.IsValid And values.Count > 0 Then
            item.IsValid = settingsFilled And CheckValues(values)
            If item.IsValid Then item.MainObjectId = id
        End If
        If item.Description = "" And values.Count > 0 Then item.Description = Trim(CStr(values(3)))
        If item.Code = "" And values.Count > 0 Then item.Code = Trim(CStr(values(0)))
    End Sub

End Class
