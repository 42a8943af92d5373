' A form that lets the user choose a set of drawing entities and leaves the chosen ObjectIds in
' sset and the matching group name in ThisBgroupName for the caller to read after the form closes.
' On load it checks the parameters, loads the group settings, fills TypeParcel with seven
' categories and fetches each category's table and name lists from DiskScope. Choosing a category
' rebuilds cboNumbers from those lists. The OK handler maps the chosen combo position back to a
' list entry, or to the whole group, and fetches the ids. The lists are only filled in Load, so
' both handlers depend on it having run first.
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices
Imports CyroLia.Common

Namespace DaldaTor
Public Class frmSelObjTable

    ''' <summary>
    ''' Result of the form: replaced by whichever handler runs, and left as it was if the user
    ''' cancels or the placeholder is selected.
    ''' </summary>
    Public sset As New List(Of ObjectId)
    Public ThisBgroupName As String

    ''' <summary>
    ''' The per-category lists are filled once in Load. Their order matches the entries shown in
    ''' cboNumbers, shifted by one for the leading whole-group entry.
    ''' </summary>
    Dim all_circlist_TA As New List(Of Object) 'Target
    Dim all_pllnlist_TA As New List(Of Object)
    Dim all_pllnlist_BA As New List(Of Object) 'Base
    Dim all_circlist_BA As New List(Of Object)


    Dim all_Pointlist_TA As New List(Of Object)
    Dim all_PointList_BA As New List(Of Object)

    Dim all_Num_list As New List(Of Object)
    Dim all_idColumn_list As New List(Of Object)

    Dim all_tableCategory_list As New List(Of Object)

    ''' <summary>
    ''' Placeholder shown when a category has nothing to list; CommandButton1 recognises it by
    ''' comparing text, not by index.
    ''' </summary>
    Dim defaultListText As String = StringTable(36351)

    Private Sub frmSelObjTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If the user agrees, the parameter dialog is shown modally and validity is checked again
        ' after the settings load; declining leaves the form with an empty category list.
        If ParameterCheck.IsValid() = False Then
            Dim i As Object
            i = MessageBox.Show(StringTable(10626) & ParameterCheck.ParameterFile & StringTable(10339), StringTable(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If i = Windows.Forms.DialogResult.Yes Then
                Dim result As Windows.Forms.DialogResult = Application.ShowModalDialog(New frmParameter)
            Else
                Exit Sub
            End If
        End If


        GroupSettings.LoadSettings()

        If ParameterCheck.IsValid() = False Then
            Exit Sub
        End If

        ' The order of these seven items fixes the SelectedIndex values 0 to 6 that both handlers
        ' branch on.
        Dim itemIndex0 As Integer = Me.TypeParcel.Items.Add(StringTable(36091))
        Dim itemIndex1 As Integer = Me.TypeParcel.Items.Add(StringTable(36134))
        Dim itemIndex2 As Integer = Me.TypeParcel.Items.Add(StringTable(36151))
        Dim itemIndex3 As Integer = Me.TypeParcel.Items.Add(StringTable(36228))
        Dim itemIndex4 As Integer = Me.TypeParcel.Items.Add(StringTable(48520))
        Dim itemIndex5 As Integer = Me.TypeParcel.Items.Add(StringTable(47725))
        Dim itemIndex6 As Integer = Me.TypeParcel.Items.Add(StringTable(36281))

        ' Each category pairs a StringTable prefix with one GroupNames entry. The TA lists come
        ' from GetTableNumbers, the others from GetParcelNames with True. Categories 0, 5 and 6
        ' share a prefix but use different group names.
        all_pllnlist_TA = DiskScope.GetTableNumbers(StringTable(8761), GroupSettings.GroupNames(25).ToString)
        all_pllnlist_BA = DiskScope.GetParcelNames(StringTable(8761), GroupSettings.GroupNames(25).ToString, True)

        all_circlist_TA = DiskScope.GetTableNumbers(StringTable(8752), GroupSettings.GroupNames(58).ToString)
        all_circlist_BA = DiskScope.GetTableNumbers(StringTable(8777), GroupSettings.GroupNames(57).ToString)

        all_Pointlist_TA = DiskScope.GetTableNumbers(StringTable(8768), GroupSettings.GroupNames(71).ToString)
        all_PointList_BA = DiskScope.GetParcelNames(StringTable(8768), GroupSettings.GroupNames(71).ToString, True)

        all_idColumn_list = DiskScope.GetParcelNames(StringTable(58619), GroupSettings.GroupNames(52).ToString, True)

        all_Num_list = DiskScope.GetParcelNames(StringTable(8761), GroupSettings.GroupNames(76).ToString, True)
        all_tableCategory_list = DiskScope.GetParcelNames(StringTable(8761), GroupSettings.GroupNames(77).ToString, True)

        ' Preselects the first category that has data. Setting SelectedIndex raises
        ' TypeParcel_SelectedIndexChanged, which fills cboNumbers. Both point lists lead to item
        ' 1, and if every list is empty item 0 is chosen anyway.
        If all_pllnlist_TA.Count > 0 Or all_pllnlist_BA.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 0
        ElseIf all_Pointlist_TA.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 1
        ElseIf all_PointList_BA.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 1
        ElseIf all_circlist_TA.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 2
        ElseIf all_circlist_BA.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 3
        ElseIf all_idColumn_list.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 4
        ElseIf all_Num_list.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 5
        ElseIf all_tableCategory_list.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 6
        Else
            Me.TypeParcel.SelectedIndex = 0
        End If
    End Sub

    Private Sub TypeParcel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeParcel.SelectedIndexChanged
        ' Rebuilds the second combo from scratch. Item 0 is always either the placeholder or the
        ' whole-group entry, followed by that category's list entries.
        Me.cboNumbers.Items.Clear()
        Dim noData As Long = 0
        Dim index As Long

        If Me.TypeParcel.SelectedIndex = 0 Then
            ' From here any runtime error in the handler is skipped and execution resumes at the
            ' next statement.
            On Error Resume Next
            ' The whole-group entry is still offered when both lists are empty, as long as
            ' GroupCount for the displayed category text returns non-zero.
            If all_pllnlist_TA.Count = 0 And all_pllnlist_BA.Count = 0 And FuncForGroup.GroupCount(Me.TypeParcel.Text) = 0 Then
                Me.cboNumbers.Items.Add(defaultListText)
                noData = 1
            Else
                Me.cboNumbers.Items.Add(StringTable(36324))

                For index = 0 To all_pllnlist_TA.Count - 1
                    ' Table entries get the category's StringTable prefix, while name entries are
                    ' added bare. CommandButton1 relies on table entries coming before name
                    ' entries.
                    Me.cboNumbers.Items.Add(StringTable(8761) & all_pllnlist_TA(index).ToString)
                Next
                For index = 0 To all_pllnlist_BA.Count - 1
                    Me.cboNumbers.Items.Add(all_pllnlist_BA(index).ToString)
                Next
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 1 Then

            On Error Resume Next
            If all_Pointlist_TA.Count = 0 And all_PointList_BA.Count = 0 And FuncForGroup.GroupCount(Me.TypeParcel.Text) = 0 Then
                Me.cboNumbers.Items.Add(defaultListText)
                noData = 1
            Else
                Me.cboNumbers.Items.Add(StringTable(36324))

                For index = 0 To all_Pointlist_TA.Count - 1
                    Me.cboNumbers.Items.Add(StringTable(8768) & all_Pointlist_TA(index).ToString)
                Next
                For index = 0 To all_PointList_BA.Count - 1
                    Me.cboNumbers.Items.Add(all_PointList_BA(index).ToString)
                Next
            End If

        ElseIf Me.TypeParcel.SelectedIndex = 2 Then
            On Error Resume Next
            ' This category lists no individual entries, only the whole-group item.
            If all_circlist_TA.Count = 0 And FuncForGroup.GroupCount(Me.TypeParcel.Text) = 0 Then
                Me.cboNumbers.Items.Add(defaultListText)
                noData = 1
            Else
                Me.cboNumbers.Items.Add(StringTable(36324))
            End If


        ElseIf Me.TypeParcel.SelectedIndex = 3 Then

            On Error Resume Next
            If all_circlist_BA.Count = 0 And FuncForGroup.GroupCount(Me.TypeParcel.Text) = 0 Then
                Me.cboNumbers.Items.Add(defaultListText)
                noData = 1
            Else
                Me.cboNumbers.Items.Add(StringTable(36324))

                For index = 0 To all_circlist_BA.Count - 1
                    Me.cboNumbers.Items.Add(StringTable(8777) & all_circlist_BA(index).ToString)
                Next
            End If

        ElseIf Me.TypeParcel.SelectedIndex = 4 Then

            On Error Resume Next
            If all_idColumn_list.Count = 0 And FuncForGroup.GroupCount(Me.TypeParcel.Text) = 0 Then
                Me.cboNumbers.Items.Add(defaultListText)
                noData = 1
            Else
                Me.cboNumbers.Items.Add(StringTable(36324))

                For index = 0 To all_idColumn_list.Count - 1
                    Me.cboNumbers.Items.Add(all_idColumn_list(index).ToString)
                Next
            End If


        ElseIf Me.TypeParcel.SelectedIndex = 5 Then


            On Error Resume Next
            If all_Num_list.Count = 0 And FuncForGroup.GroupCount(Me.TypeParcel.Text) = 0 Then
                Me.cboNumbers.Items.Add(defaultListText)
                noData = 1
            Else
                Me.cboNumbers.Items.Add(StringTable(36324))

                For index = 0 To all_Num_list.Count - 1
                    Me.cboNumbers.Items.Add(all_Num_list(index).ToString)
                Next
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 6 Then


            On Error Resume Next
            If all_tableCategory_list.Count = 0 And FuncForGroup.GroupCount(Me.TypeParcel.Text) = 0 Then
                Me.cboNumbers.Items.Add(defaultListText)
                noData = 1
            Else
                Me.cboNumbers.Items.Add(StringTable(36324))

                For index = 0 To all_tableCategory_list.Count - 1
                    Me.cboNumbers.Items.Add(all_tableCategory_list(index).ToString)
                Next
            End If
        End If

        ' Index 0 exists after every branch above, since each branch adds exactly one first item.
        Me.cboNumbers.SelectedIndex = 0

    End Sub

    'Get objectIds
    Private Function GetGroupObjectIds(ByVal groupName As String) As List(Of ObjectId)
        ' Collects the ids of the non-erased Polyline and Circle members of the named group in the
        ' active drawing. A missing group or a group with neither type gives an empty list.
        Dim ObjectCollection As New List(Of ObjectId)
        Dim acDoc As Document
        Dim acDb As Database
        acDoc = Application.DocumentManager.MdiActiveDocument
        acDb = acDoc.Database
        Dim objEntity As Entity
        On Error Resume Next
        Using trans As Transaction = acDb.TransactionManager.StartTransaction
            Dim groupDict As DBDictionary
            groupDict = trans.GetObject(acDb.GroupDictionaryId, OpenMode.ForRead)

            If groupDict.Contains(groupName) Then
                Dim grp As Group = trans.GetObject(groupDict.Item(groupName), OpenMode.ForRead)
                For Each id As ObjectId In grp.GetAllEntityIds
                    ' Opened with openErased True so erased members can be reached and then
                    ' skipped, rather than failing to open.
                    objEntity = trans.GetObject(id, OpenMode.ForRead, True)
                    If objEntity.IsErased Then Continue For

                    If TypeOf objEntity Is Polyline Or TypeOf objEntity Is Circle Then
                        ObjectCollection.Add(id)
                    End If
                Next
            End If

            ' Commit ends the read-only transaction; nothing is written.
            trans.Commit()
        End Using

        Return ObjectCollection
    End Function

    Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        ' Passes the form and the current sset to SelectionHelper.PickObjects, then closes without
        ' setting ThisBgroupName.
        Call SelectionHelper.PickObjects(Me, sset)
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    Private Sub CommandButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton1.Click
        ' The placeholder means there is no data; the form stays open and sset is unchanged.
        If Me.cboNumbers.SelectedItem = defaultListText Then
            Exit Sub
        End If
        If Me.TypeParcel.SelectedIndex = 0 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                sset = GetGroupObjectIds(GroupSettings.GroupNames(25).ToString)
            Else
                ' Combo positions 1 to TA.Count map to table entries and later positions map to
                ' name entries. For example, with 3 table and 2 name entries, position 2 gives
                ' TA(1), while position 4 fails 3 >= 4 and gives BA(4 - 1 - 3) = BA(0).
                If all_pllnlist_TA.Count >= Me.cboNumbers.SelectedIndex Then
                    sset = DiskScope.GetParcelIdsByTable(StringTable(8761), GroupSettings.GroupNames(25).ToString, CInt(all_pllnlist_TA(Me.cboNumbers.SelectedIndex - 1)))
                Else
                    sset = DiskScope.GetParcelIdsByName(StringTable(8761), GroupSettings.GroupNames(25).ToString, True, CStr(all_pllnlist_BA(Me.cboNumbers.SelectedIndex - 1 - all_pllnlist_TA.Count)))
                End If

            End If
            ' The group name is recorded for the category whichever entry was chosen.
            ThisBgroupName = GroupSettings.GroupNames(25)
        End If
        If Me.TypeParcel.SelectedIndex = 1 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                sset = GetGroupObjectIds(GroupSettings.GroupNames(71).ToString)
            Else
                ' Same position mapping as category 0, using the point lists.
                If all_Pointlist_TA.Count >= Me.cboNumbers.SelectedIndex Then
                    sset = DiskScope.GetParcelIdsByTable(StringTable(8768), GroupSettings.GroupNames(71).ToString, CInt(all_Pointlist_TA(Me.cboNumbers.SelectedIndex - 1)))
                Else
                    sset = DiskScope.GetParcelIdsByName(StringTable(8768), GroupSettings.GroupNames(71).ToString, True, CStr(all_PointList_BA(Me.cboNumbers.SelectedIndex - 1 - all_Pointlist_TA.Count)))
                End If
            End If
            ThisBgroupName = GroupSettings.GroupNames(71)
        End If
        If Me.TypeParcel.SelectedIndex = 2 Then
            ' Only the whole-group entry exists for this category, so sset is filled only at
            ' position 0.
            If Me.cboNumbers.SelectedIndex = 0 Then
                sset = GetGroupObjectIds(GroupSettings.GroupNames(58).ToString)
            End If
            ThisBgroupName = GroupSettings.GroupNames(58)
        End If
        If Me.TypeParcel.SelectedIndex = 3 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                sset = GetGroupObjectIds(GroupSettings.GroupNames(57).ToString)
            Else
                ' Only table entries are listed here, so position minus one indexes the list
                ' directly and the value is converted to an Integer table number.
                sset = DiskScope.GetParcelIdsByTable(StringTable(8777), GroupSettings.GroupNames(57).ToString, CInt(all_circlist_BA(Me.cboNumbers.SelectedIndex - 1)))
            End If
            ThisBgroupName = GroupSettings.GroupNames(57)
        End If
        If Me.TypeParcel.SelectedIndex = 4 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                sset = GetGroupObjectIds(GroupSettings.GroupNames(52).ToString)
            Else
                ' Name lookups pass the entry as a string under this category's own prefix and
                ' group name.
                sset = DiskScope.GetParcelIdsByName(StringTable(58619), GroupSettings.GroupNames(52).ToString, True, CStr(all_idColumn_list(Me.cboNumbers.SelectedIndex - 1)))
            End If
            ThisBgroupName = GroupSettings.GroupNames(52)
        End If
        If Me.TypeParcel.SelectedIndex = 5 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                sset = GetGroupObjectIds(GroupSettings.GroupNames(76).ToString)
            Else
                ' Categories 5 and 6 use the same prefix as category 0 but their own group names.
                sset = DiskScope.GetParcelIdsByName(StringTable(8761), GroupSettings.GroupNames(76).ToString, True, CStr(all_Num_list(Me.cboNumbers.SelectedIndex - 1)))
            End If
            ThisBgroupName = GroupSettings.GroupNames(76)
        End If
        If Me.TypeParcel.SelectedIndex = 6 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                sset = GetGroupObjectIds(GroupSettings.GroupNames(77).ToString)
            Else
                sset = DiskScope.GetParcelIdsByName(StringTable(8761), GroupSettings.GroupNames(77).ToString, True, CStr(all_tableCategory_list(Me.cboNumbers.SelectedIndex - 1)))
            End If
            ThisBgroupName = GroupSettings.GroupNames(77)
        End If
        ' The form closes after whichever branch ran; the caller then reads sset and
        ' ThisBgroupName.
        Me.Close()
    End Sub


    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub cboNumbers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNumbers.SelectedIndexChanged

    End Sub


    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
End Namespace
