' Lets the user pick a set of drawing objects in two steps: first one of seven categories in
' TypeParcel, then one entry in cboNumbers. The chosen ObjectIds are left in sset and a mode code
' in isNewOrOldOrManual, for the caller to read after the form closes. Load fills the category
' list and caches, per category, a list of table numbers and/or a list of names from DiskScope.
' Changing the category rebuilds cboNumbers from those caches as a leading whole-group entry, then
' numbered entries, then named entries. The OK handler maps the chosen index back into the same
' lists in the same order, so loading, listing and lookup must stay in step.
Imports CyroLia.c

Namespace DaldaTor
Public Class frmSelObjProperty
	''' <summary>
	''' Result read by the caller; it keeps its previous contents when the form closes without a
	''' branch that assigns it, such as through Button3.
	''' </summary>
	Public sset As New List(Of Teigha.DatabaseServices.ObjectId)
	Public IsClosedFind, IsUnClosedFind, IsCircle As Boolean
    Public ThisBgroupName As String
    ''' <summary>
    ''' Set to 1 when a category-0 choice is confirmed and to 2 for every other confirmed choice,
    ''' including one made through CommandButton2; left unchanged when the form closes any other
    ''' way.
    ''' </summary>
    Public isNewOrOldOrManual As Integer
    ''' <summary>
    ''' Cached lists, one or two per category: category 0 uses handleCounterList (numbers) then
    ''' pntHandleAdd (names), category 1 lineAddHandle then pathCache, 2 variableSet, 3
    ''' managerHandle, 4 idAvailable, 5 idPosition and 6 categoryCount.
    ''' </summary>
    Dim handleCounterList As New List(Of Object), pntHandleAdd As New List(Of Object)
    Dim lineAddHandle As New List(Of Object), pathCache As New List(Of Object)
    Dim idPosition As New List(Of Object)
    Dim categoryCount As New List(Of Object), variableSet As New List(Of Object)
    Dim managerHandle As New List(Of Object), idAvailable As New List(Of Object)
    ''' <summary>
    ''' Shown as the only cboNumbers entry when a category has nothing to pick; confirming it does
    ''' nothing.
    ''' </summary>
    Dim noneItemText As String = SolutionStream.BatchBuildCommand(36351)

    ''' <summary>
    ''' Turns the current pair of selections into sset. Index 0 of cboNumbers always means the whole
    ''' group, so higher indexes are offset by one for that entry.
    ''' </summary>
    Private Sub CommandButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton1.Click
		' Matching the placeholder text keeps the dialog open with sset untouched.
		If Me.cboNumbers.SelectedItem = noneItemText Then Exit Sub
		If Me.TypeParcel.SelectedIndex = 0 Then
			If Me.cboNumbers.SelectedIndex = 0 Then
				sset = FuncForGroup.GetGroupSSet(NetworkToken.cq(25).ToString)
			Else
                ' Numbers come before names in cboNumbers, so an index up to the number count
                ' picks a number, and a higher index is shifted past the numbers. With 3 numbers
                ' and 2 names, index 2 gives handleCounterList(1), and index 4 gives
                ' pntHandleAdd(4 - 1 - 3) = pntHandleAdd(0).
                If Me.handleCounterList.Count >= Me.cboNumbers.SelectedIndex Then
                    sset = DiskScope.GetParcelIdsByTable(SolutionStream.BatchBuildCommand(8761), NetworkToken.cq(25).ToString, CInt(Me.handleCounterList(Me.cboNumbers.SelectedIndex - 1)))
                Else
                    sset = DiskScope.GetParcelIdsByName(SolutionStream.BatchBuildCommand(8761), NetworkToken.cq(25).ToString, True, CStr(Me.pntHandleAdd(Me.cboNumbers.SelectedIndex - 1 - Me.handleCounterList.Count)))
                End If
            End If
			Me.isNewOrOldOrManual = 1
		End If

		If Me.TypeParcel.SelectedIndex = 1 Then
			If Me.cboNumbers.SelectedIndex = 0 Then
				sset = FuncForGroup.GetGroupSSet(NetworkToken.cq(71).ToString)
			Else
                ' Same numbers-then-names split as category 0, using lineAddHandle and pathCache.
                If Me.lineAddHandle.Count >= Me.cboNumbers.SelectedIndex Then
                    sset = DiskScope.GetParcelIdsByTable(SolutionStream.BatchBuildCommand(8768), NetworkToken.cq(71).ToString, CInt(Me.lineAddHandle(Me.cboNumbers.SelectedIndex - 1)))
                Else
                    sset = DiskScope.GetParcelIdsByName(SolutionStream.BatchBuildCommand(8768), NetworkToken.cq(71).ToString, True, CStr(Me.pathCache(Me.cboNumbers.SelectedIndex - 1 - Me.lineAddHandle.Count)))
                End If
            End If
			Me.isNewOrOldOrManual = 2
		End If

		' Category 2 only ever lists the whole-group entry, so there is no per-item branch; any
		' other index would leave sset as it was.
		If Me.TypeParcel.SelectedIndex = 2 Then
			If Me.cboNumbers.SelectedIndex = 0 Then
				sset = FuncForGroup.GetGroupSSet(NetworkToken.cq(58).ToString)
			End If
			Me.isNewOrOldOrManual = 2
		End If

		' Category 3 lists only numbers, so index k maps straight to managerHandle(k - 1).
		If Me.TypeParcel.SelectedIndex = 3 Then
			If Me.cboNumbers.SelectedIndex = 0 Then
				sset = FuncForGroup.GetGroupSSet(NetworkToken.cq(57).ToString)
			Else
				sset = DiskScope.GetParcelIdsByTable(SolutionStream.BatchBuildCommand(8777), NetworkToken.cq(57).ToString, CInt(Me.managerHandle(Me.cboNumbers.SelectedIndex - 1)))
			End If
			Me.isNewOrOldOrManual = 2
		End If

        ' Categories 4 to 6 list only names, so index k maps straight to entry k - 1 of that
        ' category's name list.
        If Me.TypeParcel.SelectedIndex = 4 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                sset = FuncForGroup.GetGroupSSet(NetworkToken.cq(52).ToString)
            Else
                sset = DiskScope.GetParcelIdsByName(SolutionStream.BatchBuildCommand(58619), NetworkToken.cq(52).ToString, True, CStr(Me.idAvailable(Me.cboNumbers.SelectedIndex - 1)))
            End If
            Me.isNewOrOldOrManual = 2
        End If

		If Me.TypeParcel.SelectedIndex = 5 Then
			If Me.cboNumbers.SelectedIndex = 0 Then
				sset = FuncForGroup.GetGroupSSet(NetworkToken.cq(76).ToString)
			Else
				sset = DiskScope.GetParcelIdsByName(SolutionStream.BatchBuildCommand(8761), NetworkToken.cq(76).ToString, True, CStr(Me.idPosition(Me.cboNumbers.SelectedIndex - 1)))
			End If
			Me.isNewOrOldOrManual = 2
		End If

		If Me.TypeParcel.SelectedIndex = 6 Then
			If Me.cboNumbers.SelectedIndex = 0 Then
				sset = FuncForGroup.GetGroupSSet(NetworkToken.cq(77).ToString)
			Else
                sset = DiskScope.GetParcelIdsByName(SolutionStream.BatchBuildCommand(8761), NetworkToken.cq(77).ToString, True, CStr(Me.categoryCount(Me.cboNumbers.SelectedIndex - 1)))
            End If
            Me.isNewOrOldOrManual = 2
		End If
		' The form closes after any non-placeholder choice, even if the lookup returned no ids.
		Me.Close()
	End Sub

	''' <summary>
	''' Closes without touching sset or isNewOrOldOrManual.
	''' </summary>
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		Me.Close()
	End Sub

	''' <summary>
	''' The dialog closes only if sset holds at least one id after the call; otherwise it stays open
	''' so the user can try again.
	''' </summary>
	Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
		FileHelper.BatchBuildCommand(Me, sset)
		If Me.sset.Count = 0 Then Exit Sub
		Me.isNewOrOldOrManual = 2
		Me.Close()
	End Sub

	''' <summary>
	''' The order matters here: the category items must exist and the caches must be loaded before a
	''' category is selected, because that selection triggers TypeParcel_SelectedIndexChanged.
	''' </summary>
	Private Sub frmSelObjProperty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Dim answer As Object
		' When the check fails, the user is offered frmParameter as a modal dialog through the
		' host application; answering No returns with both combo boxes empty.
		If MenuSettings.BatchBuildCommand() = False Then
            answer = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If answer = Windows.Forms.DialogResult.Yes Then
                Dim modalResult As Windows.Forms.DialogResult = HostMgd.ApplicationServices.Application.ShowModalDialog(New frmParameter)
            Else
                Exit Sub
            End If
        End If
		' The check is repeated after ProcessPending; if it still fails, Load stops before filling
		' anything.
		NetworkToken.ProcessPending()
        If MenuSettings.BatchBuildCommand() = False Then Exit Sub
        ' The seven items are added in a fixed order, and their indexes 0 to 6 select the branches
        ' in CommandButton1_Click and TypeParcel_SelectedIndexChanged, so reordering them breaks
        ' the mapping.
        Dim addTaskB = Me.TypeParcel.Items.Add(SolutionStream.BatchBuildCommand(36091))
        Me.TypeParcel.Items.Add(SolutionStream.BatchBuildCommand(36134))
        Dim addTaskO = Me.TypeParcel.Items.Add(SolutionStream.BatchBuildCommand(36151))
        Me.TypeParcel.Items.Add(SolutionStream.BatchBuildCommand(36228))
        Dim addTaskR = Me.TypeParcel.Items.Add(SolutionStream.BatchBuildCommand(48520))
        Dim addTaskP = Me.TypeParcel.Items.Add(SolutionStream.BatchBuildCommand(47725))
        Dim addTaskK = Me.TypeParcel.Items.Add(SolutionStream.BatchBuildCommand(36281))
        ' Number lists come from GetTableNumbers and name lists from GetParcelNames; each number
        ' list and its paired name list are fetched with the same two arguments.
        Me.handleCounterList = DiskScope.GetTableNumbers(SolutionStream.BatchBuildCommand(8761), NetworkToken.cq(25).ToString)
        Me.pntHandleAdd = DiskScope.GetParcelNames(SolutionStream.BatchBuildCommand(8761), NetworkToken.cq(25).ToString, True)
        ' Only the Count of variableSet is used, to decide whether category 2 has anything to
        ' offer.
        Me.variableSet = DiskScope.GetTableNumbers(SolutionStream.BatchBuildCommand(8752), NetworkToken.cq(58).ToString)
        Me.managerHandle = DiskScope.GetTableNumbers(SolutionStream.BatchBuildCommand(8777), NetworkToken.cq(57).ToString)
        Me.lineAddHandle = DiskScope.GetTableNumbers(SolutionStream.BatchBuildCommand(8768), NetworkToken.cq(71).ToString)
        Me.pathCache = DiskScope.GetParcelNames(SolutionStream.BatchBuildCommand(8768), NetworkToken.cq(71).ToString, True)
        Me.idAvailable = DiskScope.GetParcelNames(SolutionStream.BatchBuildCommand(58619), NetworkToken.cq(52).ToString, True)
        Me.idPosition = DiskScope.GetParcelNames(SolutionStream.BatchBuildCommand(8761), NetworkToken.cq(76).ToString, True)
        Me.categoryCount = DiskScope.GetParcelNames(SolutionStream.BatchBuildCommand(8761), NetworkToken.cq(77).ToString, True)

        ' The first category with any cached entry becomes the default, checked in order 0 to 6;
        ' when all are empty it falls back to 0. Setting SelectedIndex raises
        ' SelectedIndexChanged, which fills cboNumbers.
        If Me.handleCounterList.Count > 0 Or Me.pntHandleAdd.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 0
        ElseIf Me.lineAddHandle.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 1
        ElseIf Me.pathCache.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 1
        ElseIf Me.variableSet.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 2
        ElseIf Me.managerHandle.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 3
        ElseIf Me.idAvailable.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 4
        ElseIf Me.idPosition.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 5
        ElseIf Me.categoryCount.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 6
        Else
            Me.TypeParcel.SelectedIndex = 0
		End If
        Me.Label1.Text = SolutionStream.BatchBuildCommand(58634)
    End Sub

    ''' <summary>
    ''' Builds cboNumbers in the index layout CommandButton1_Click expects: entry 0 is either the
    ''' placeholder or the whole-group entry, followed by numbered entries and then named ones.
    ''' </summary>
    Private Sub TypeParcel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeParcel.SelectedIndexChanged
        Me.cboNumbers.Items.Clear()
		Dim failed As Long = 0
		If Me.TypeParcel.SelectedIndex = 0 Then
			On Error Resume Next
			' And does not short-circuit, so GroupCount is called even when the lists have
			' entries. The placeholder appears only when both lists are empty and the group count
			' equals Nothing. Under On Error Resume Next, an error in these calls does not stop
			' the handler.
			If Me.handleCounterList.Count = 0 And Me.pntHandleAdd.Count = 0 And
				FuncForGroup.GroupCount(NetworkToken.cq(25)) = Nothing Then
				Me.cboNumbers.Items.Add(noneItemText)
				failed = 1
			Else
				Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(36324))
                For i As Long = 0 To Me.handleCounterList.Count - 1
                    ' Numbered entries show a prefix text followed by the number, while named
                    ' entries show just the name.
                    Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(8761) + Me.handleCounterList(i).ToString)
                Next
                For i As Long = 0 To Me.pntHandleAdd.Count - 1
                    Me.cboNumbers.Items.Add(Me.pntHandleAdd(i).ToString)
                Next
			End If
        ElseIf Me.TypeParcel.SelectedIndex = 1 Then
            On Error Resume Next
            If Me.lineAddHandle.Count = 0 And Me.pathCache.Count = 0 And
                FuncForGroup.GroupCount(NetworkToken.cq(71)) = Nothing Then
                Me.cboNumbers.Items.Add(noneItemText)
                failed = 1
            Else
                Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(36324))
                For i As Long = 0 To Me.lineAddHandle.Count - 1
                    Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(8768) + Me.lineAddHandle(i).ToString)
                Next
                For i As Long = 0 To Me.pathCache.Count - 1
                    Me.cboNumbers.Items.Add(Me.pathCache(i).ToString)
                Next
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 2 Then
            On Error Resume Next
            ' Category 2 offers the whole-group entry and nothing else, even when variableSet has
            ' entries.
            If Me.variableSet.Count = 0 And
				FuncForGroup.GroupCount(NetworkToken.cq(58)) = Nothing Then
				Me.cboNumbers.Items.Add(noneItemText)
				failed = 1
			Else
				Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(36324))
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 3 Then
            On Error Resume Next
            If Me.managerHandle.Count = 0 And
				FuncForGroup.GroupCount(NetworkToken.cq(57)) = Nothing Then
				Me.cboNumbers.Items.Add(noneItemText)
				failed = 1
			Else
                Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(36324))
                For i As Long = 0 To Me.managerHandle.Count - 1
                    Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(8777) + Me.managerHandle(i).ToString)
                Next
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 4 Then
            On Error Resume Next
            If Me.idAvailable.Count = 0 And
                FuncForGroup.GroupCount(NetworkToken.cq(52)) = Nothing Then
                Me.cboNumbers.Items.Add(noneItemText)
                failed = 1
            Else
                Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(36324))
                For i As Long = 0 To Me.idAvailable.Count - 1
                    Me.cboNumbers.Items.Add(Me.idAvailable(i).ToString)
                Next
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 5 Then
            On Error Resume Next
            If Me.idPosition.Count = 0 And
                FuncForGroup.GroupCount(NetworkToken.cq(76)) = Nothing Then
                Me.cboNumbers.Items.Add(noneItemText)
                failed = 1
            Else
                Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(36324))
                For i As Long = 0 To Me.idPosition.Count - 1
                    Me.cboNumbers.Items.Add(Me.idPosition(i).ToString)
                Next
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 6 Then
            On Error Resume Next
            If Me.categoryCount.Count = 0 And
                FuncForGroup.GroupCount(NetworkToken.cq(77)) = Nothing Then
                Me.cboNumbers.Items.Add(noneItemText)
                failed = 1
            Else
                Me.cboNumbers.Items.Add(SolutionStream.BatchBuildCommand(36324))
                For i As Long = 0 To Me.categoryCount.Count - 1
                    Me.cboNumbers.Items.Add(Me.categoryCount(i).ToString)
                Next
            End If
        End If
        ' For categories 0 to 6 the branches above always add entry 0, so this selects either the
        ' placeholder or the whole group by default.
        Me.cboNumbers.SelectedIndex = 0
    End Sub
End Class
End Namespace
