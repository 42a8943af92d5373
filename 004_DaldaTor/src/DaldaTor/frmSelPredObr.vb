' Lets the user pick a set of drawing object ids and a group name, and returns them in the public
' fields GroupName and sset. The ids come either from an on-screen selection (FindActivator) or
' from a category chosen in OrderFunction plus an entry in SelectPackage (ChangeMethod), resolved
' through FuncForGroup or iMainForm.DiskScope. The constructor loads per-category lists of table
' numbers and names before it sets OrderFunction.SelectedIndex, because that assignment fires
' BatchBuildStub, which builds SelectPackage from those lists. NavigateDeployment then maps the
' SelectPackage index back into the same lists, so both methods must keep the same item layout.
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput
Imports CyroLia
Namespace DaldaTor
Public Class frmSelPredObr
    ''' <summary>
    ''' Result read after the dialog closes. Cancel resets it to empty, while both pick paths copy
    ''' UncheckAspect.Text into it.
    ''' </summary>
    Public GroupName As String = ""
    ''' <summary>
    ''' Resulting object ids. The category path replaces the whole list, and the on-screen pick
    ''' clears and refills it in place. Cancel leaves it untouched.
    ''' </summary>
    Public sset As New List(Of ObjectId)
    ''' <summary>
    ''' Table numbers for category 0 (user function 25). In SelectPackage they follow the
    ''' whole-group entry at indices 1 to Count, and they are converted with CInt when resolved.
    ''' </summary>
    Dim xobjectsSet As New List(Of Object)
    ''' <summary>
    ''' Names for category 0. They are listed after the table numbers, so their SelectPackage index
    ''' is offset by 1 plus xobjectsSet.Count.
    ''' </summary>
    Dim nauthorUserNameObject As New List(Of Object)
    ''' <summary>
    ''' Table numbers for category 2. Only their count is read, to choose between the placeholder
    ''' and the whole-group entry.
    ''' </summary>
    Dim classNameSuperClassObject As New List(Of Object)
    ''' <summary>
    ''' Names for category 4 (user function 52). They are shown from SelectPackage index 1 onward.
    ''' </summary>
    Dim AutoRevert As New List(Of Object)
    ''' <summary>
    ''' Names for category 5 (user function 76).
    ''' </summary>
    Dim MyPoints As New List(Of Object)
    ''' <summary>
    ''' Names for category 1. They are listed after nallowClosePopupObject, so they are offset by 1
    ''' plus its Count.
    ''' </summary>
    Dim MyField As New List(Of Object)
    ''' <summary>
    ''' Table numbers for category 3 (user function 57). This is the only list for that category.
    ''' </summary>
    Dim myZipFileName As New List(Of Object)
    ''' <summary>
    ''' Table numbers for category 1 (user function 71). They are shown at indices 1 to Count.
    ''' </summary>
    Dim nallowClosePopupObject As New List(Of Object)
    ''' <summary>
    ''' Names for category 6 (user function 77).
    ''' </summary>
    Dim ListAspectRatio As New List(Of Object)
    ''' <summary>
    ''' Placeholder shown as the only SelectPackage entry when a category has nothing to offer.
    ''' NavigateDeployment compares against it and stops without resolving ids.
    ''' </summary>
    Dim NameGroup As String = iMainForm.SolutionStream.BatchBuildCommand(36351)
    ''' <summary>
    ''' Cancel empties GroupName and closes the dialog. sset keeps whatever an earlier pick put in
    ''' it.
    ''' </summary>
    Private Sub ConnectPackage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitDialog.Click
        GroupName = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' On-screen pick. The call with (Me, sset) binds to the private overload taking a Form and a
    ''' ByRef list, not to the click handler of the same name. GroupName is set even when the pick
    ''' returns nothing, and in that case the dialog stays open so the user can pick again.
    ''' </summary>
    Private Sub PublishEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindActivator.Click
        ConnectPackage(Me, sset)
        GroupName = UncheckAspect.Text
        If sset.Count = 0 Then Exit Sub
        Me.Close()
    End Sub
    ''' <summary>
    ''' Resolves sset from the chosen category and SelectPackage entry, then closes the dialog.
    ''' GroupName is assigned before the placeholder check, so choosing the placeholder keeps the
    ''' dialog open but still changes GroupName.
    ''' </summary>
    Private Sub NavigateDeployment(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeMethod.Click
        GroupName = UncheckAspect.Text
        If SelectPackage.SelectedItem = NameGroup Then Exit Sub
        ' Category 0 layout: index 0 is the whole group, then the xobjectsSet entries, then the
        ' names. With 2 table numbers and 3 names, index 2 passes the Count check (2 >= 2) and
        ' reads xobjectsSet(1). Index 4 fails the check and reads nauthorUserNameObject(4 - 1 -
        ' 2), which is item 1.
        If OrderFunction.SelectedIndex = 0 Then
            If SelectPackage.SelectedIndex = 0 Then
                sset = FuncForGroup.GetGroupSSet(iMainForm.NetworkToken.nUserFunction(25).ToString)
            ElseIf xobjectsSet.Count >= SelectPackage.SelectedIndex Then
                sset = iMainForm.DiskScope.GetParcelIdsByTable(iMainForm.SolutionStream.BatchBuildCommand(8761), iMainForm.NetworkToken.nUserFunction(25).ToString, CInt(xobjectsSet.Item(SelectPackage.SelectedIndex - 1)))
            Else
                sset = iMainForm.DiskScope.GetParcelIdsByName(iMainForm.SolutionStream.BatchBuildCommand(8761), iMainForm.NetworkToken.nUserFunction(25).ToString, True, CStr(nauthorUserNameObject.Item(SelectPackage.SelectedIndex - 1 - xobjectsSet.Count)))
            End If
        End If
        ' Uses the same layout as category 0, with nallowClosePopupObject as the table numbers and
        ' MyField as the names.
        If OrderFunction.SelectedIndex = 1 Then
            If SelectPackage.SelectedIndex = 0 Then
                sset = FuncForGroup.GetGroupSSet(iMainForm.NetworkToken.nUserFunction(71).ToString)
            ElseIf nallowClosePopupObject.Count >= SelectPackage.SelectedIndex Then
                sset = iMainForm.DiskScope.GetParcelIdsByTable(iMainForm.SolutionStream.BatchBuildCommand(8768), iMainForm.NetworkToken.nUserFunction(71).ToString, CInt(nallowClosePopupObject.Item(SelectPackage.SelectedIndex - 1)))
            Else
                sset = iMainForm.DiskScope.GetParcelIdsByName(iMainForm.SolutionStream.BatchBuildCommand(8768), iMainForm.NetworkToken.nUserFunction(71).ToString, True, CStr(MyField.Item(SelectPackage.SelectedIndex - 1 - nallowClosePopupObject.Count)))
            End If
        End If
        ' Category 2 lists only the whole-group entry, so only index 0 is handled here.
        If OrderFunction.SelectedIndex = 2 Then
            If SelectPackage.SelectedIndex = 0 Then
                sset = FuncForGroup.GetGroupSSet(iMainForm.NetworkToken.nUserFunction(58).ToString)
            End If
        End If
        ' Category 3 has table numbers only, so every index above 0 maps to myZipFileName(index -
        ' 1) and is looked up by table number.
        If OrderFunction.SelectedIndex = 3 Then
            If SelectPackage.SelectedIndex = 0 Then
                sset = FuncForGroup.GetGroupSSet(iMainForm.NetworkToken.nUserFunction(57).ToString)
            Else
                sset = iMainForm.DiskScope.GetParcelIdsByTable(iMainForm.SolutionStream.BatchBuildCommand(8777), iMainForm.NetworkToken.nUserFunction(57).ToString, CInt(myZipFileName.Item(SelectPackage.SelectedIndex - 1)))
            End If
        End If
        ' Categories 4 to 6 have names only. Any index above 0 maps to the name list at index - 1
        ' and is looked up by name.
        If OrderFunction.SelectedIndex = 4 Then
            If SelectPackage.SelectedIndex = 0 Then
                sset = FuncForGroup.GetGroupSSet(iMainForm.NetworkToken.nUserFunction(52).ToString)
            Else
                sset = iMainForm.DiskScope.GetParcelIdsByName(iMainForm.SolutionStream.BatchBuildCommand(58619), iMainForm.NetworkToken.nUserFunction(52).ToString, True, CStr(AutoRevert.Item(SelectPackage.SelectedIndex - 1)))
            End If
        End If
        If OrderFunction.SelectedIndex = 5 Then
            If SelectPackage.SelectedIndex = 0 Then
                sset = FuncForGroup.GetGroupSSet(iMainForm.NetworkToken.nUserFunction(76).ToString)
            Else
                sset = iMainForm.DiskScope.GetParcelIdsByName(iMainForm.SolutionStream.BatchBuildCommand(8761), iMainForm.NetworkToken.nUserFunction(76).ToString, True, CStr(MyPoints.Item(SelectPackage.SelectedIndex - 1)))
            End If
        End If
        If OrderFunction.SelectedIndex = 6 Then
            If SelectPackage.SelectedIndex = 0 Then
                sset = FuncForGroup.GetGroupSSet(iMainForm.NetworkToken.nUserFunction(77).ToString)
            Else
                sset = iMainForm.DiskScope.GetParcelIdsByName(iMainForm.SolutionStream.BatchBuildCommand(8761), iMainForm.NetworkToken.nUserFunction(77).ToString, True, CStr(ListAspectRatio.Item(SelectPackage.SelectedIndex - 1)))
            End If
        End If
        ' Reached for every category index, whether or not a branch assigned sset.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hides one layer while the user selects objects in the active drawing, then stores the
    ''' selected ids in data. The layer name comes from user function 28 and is passed to
    ''' AssemblyQueue.BatchBuildCommand before its id is looked up. On Error Resume Next skips each
    ''' failing statement, so a failure can leave data empty or partly filled without raising.
    ''' </summary>
    Private Sub ConnectPackage(ByVal Form As Form, ByRef data As List(Of ObjectId))
        On Error Resume Next
        ' The object returned for the form is disposed when this block ends, after the selection
        ' is finished.
        Using iMainForm.DeviceEditor.BatchBuildCommand(Form)
            ' data is the caller's list (sset) and is cleared in place. An earlier pick is
            ' therefore discarded even if this selection is cancelled.
            data.Clear()
            Dim FSObject As String = iMainForm.NetworkToken.nUserFunction(28).ToString
            iMainForm.AssemblyQueue.BatchBuildCommand(FSObject)
            Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument()
            Dim pDatabase As Database = doc.Database
            Dim tr As Transaction = pDatabase.TransactionManager.StartTransaction()
            Using tr
                Dim pLayerID As ObjectId = iMainForm.AssemblyQueue.GetLayerId(FSObject)
                ' When no layer id is found, pLayer stays a new record that is not in the
                ' database, so the later IsOff change touches only that object.
                Dim pLayer As New LayerTableRecord
                If pLayerID <> ObjectId.Null Then
                    pLayer = tr.GetObject(pLayerID, OpenMode.ForWrite)
                    ' Turning the layer off keeps its entities hidden during GetSelection below.
                    pLayer.IsOff = True
                End If
                Dim pPrompt As PromptSelectionResult = doc.Editor.GetSelection()
                ' Any status other than OK, such as a cancelled prompt, adds nothing.
                If pPrompt.Status = PromptStatus.OK Then
                    For Each enti As SelectedObject In pPrompt.Value
                        data.Add(enti.ObjectId)
                    Next
                End If
                ' The layer is switched back on in the same transaction before the commit, so it
                ' ends up visible again.
                pLayer.IsOff = False
                tr.Commit()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Rebuilds SelectPackage for the chosen category and selects its first entry. If the
    ''' category's lists are empty and FuncForGroup.GroupCount for the category text is 0, only the
    ''' NameGroup placeholder is shown. Otherwise it shows the whole-group entry, then the table
    ''' numbers (each prefixed with a text), then the names. NavigateDeployment relies on this
    ''' order.
    ''' </summary>
    Private Sub BatchBuildStub(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderFunction.SelectedIndexChanged
        SelectPackage.Items.Clear()
        Dim Cnt As Long = 0
        If OrderFunction.SelectedIndex = 0 Then
            On Error Resume Next
            ' And does not short-circuit in VB, so GroupCount is called even when the lists are
            ' non-empty.
            If xobjectsSet.Count = 0 And nauthorUserNameObject.Count = 0 And FuncForGroup.GroupCount(OrderFunction.Text) = 0 Then
                Me.SelectPackage.Items.Add(NameGroup)
                Cnt = 1
            Else
                Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36324))
                For Q As Long = 0 To xobjectsSet.Count - 1
                    Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(8761) & xobjectsSet(Q).ToString)
                Next
                For Q As Long = 0 To nauthorUserNameObject.Count - 1
                    Me.SelectPackage.Items.Add(nauthorUserNameObject(Q).ToString)
                Next
            End If
        ElseIf OrderFunction.SelectedIndex = 1 Then
            On Error Resume Next
            If nallowClosePopupObject.Count = 0 And MyField.Count = 0 And FuncForGroup.GroupCount(OrderFunction.Text) = 0 Then
                Me.SelectPackage.Items.Add(NameGroup)
                Cnt = 1
            Else
                Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36324))
                For Q As Long = 0 To nallowClosePopupObject.Count - 1
                    Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(8768) & nallowClosePopupObject(Q).ToString)
                Next
                For Q As Long = 0 To MyField.Count - 1
                    Me.SelectPackage.Items.Add(MyField(Q).ToString)
                Next
            End If
        ElseIf OrderFunction.SelectedIndex = 2 Then
            On Error Resume Next
            ' Category 2 never lists its table numbers. When it has data, it shows only the
            ' whole-group entry.
            If classNameSuperClassObject.Count = 0 And FuncForGroup.GroupCount(OrderFunction.Text) = 0 Then
                Me.SelectPackage.Items.Add(NameGroup)
                Cnt = 1
            Else
                Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36324))
            End If
        ElseIf OrderFunction.SelectedIndex = 3 Then
            On Error Resume Next
            If myZipFileName.Count = 0 And FuncForGroup.GroupCount(OrderFunction.Text) = 0 Then
                Me.SelectPackage.Items.Add(NameGroup)
                Cnt = 1
            Else
                ' In this category, index 0 is the whole-group entry, as in the other categories.
                Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36324))
                For Q As Long = 0 To myZipFileName.Count - 1
                    Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(8777) & myZipFileName(Q).ToString)
                Next
            End If
        ElseIf OrderFunction.SelectedIndex = 4 Then
            On Error Resume Next
            If AutoRevert.Count = 0 And FuncForGroup.GroupCount(OrderFunction.Text) = 0 Then
                Me.SelectPackage.Items.Add(NameGroup)
                Cnt = 1
            Else
                Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36324))
                For Q As Long = 0 To AutoRevert.Count - 1
                    Me.SelectPackage.Items.Add(AutoRevert(Q).ToString)
                Next
            End If
        ElseIf OrderFunction.SelectedIndex = 5 Then
            On Error Resume Next
            If MyPoints.Count = 0 And FuncForGroup.GroupCount(OrderFunction.Text) = 0 Then
                Me.SelectPackage.Items.Add(NameGroup)
                Cnt = 1
            Else
                Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36324))
                For Q As Long = 0 To MyPoints.Count - 1
                    Me.SelectPackage.Items.Add(MyPoints(Q).ToString)
                Next
            End If
        ElseIf OrderFunction.SelectedIndex = 6 Then
            On Error Resume Next
            If ListAspectRatio.Count = 0 And FuncForGroup.GroupCount(OrderFunction.Text) = 0 Then
                Me.SelectPackage.Items.Add(NameGroup)
                Cnt = 1
            Else
                Me.SelectPackage.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36324))
                For Q As Long = 0 To ListAspectRatio.Count - 1
                    Me.SelectPackage.Items.Add(ListAspectRatio(Q).ToString)
                Next
            End If
        End If
        ' Index 0 is the whole-group entry or the placeholder, whichever was added first.
        SelectPackage.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills UncheckAspect with each non-empty user-function value, adds the seven category
    ''' captions and loads the lists. It then selects a category, which fires BatchBuildStub.
    ''' </summary>
    Sub New()
        InitializeComponent()
        GroupName = ""
        ' Values at 25, 52, 71, 57, 58, 76 and 77 are added in this order. The category order is
        ' 25, 71, 58, 57, 52, 76, 77, so the position in UncheckAspect does not match the category
        ' index.
        If iMainForm.NetworkToken.nUserFunction(25) <> "" Then
            Dim varUncheck As String = iMainForm.NetworkToken.nUserFunction(25).ToString
            FuncForGroup.IsGroup(varUncheck)
            Me.UncheckAspect.Items.Add(varUncheck)
        End If
        If iMainForm.NetworkToken.nUserFunction(52) <> "" Then
            Dim varUncheck As String = iMainForm.NetworkToken.nUserFunction(52).ToString
            FuncForGroup.IsGroup(varUncheck)
            Me.UncheckAspect.Items.Add(varUncheck)
        End If
        If iMainForm.NetworkToken.nUserFunction(71) <> "" Then
            Dim varUncheck As String = iMainForm.NetworkToken.nUserFunction(71).ToString
            FuncForGroup.IsGroup(varUncheck)
            Me.UncheckAspect.Items.Add(varUncheck)
        End If
        If iMainForm.NetworkToken.nUserFunction(57) <> "" Then
            Dim varUncheck As String = iMainForm.NetworkToken.nUserFunction(57).ToString
            FuncForGroup.IsGroup(varUncheck)
            Me.UncheckAspect.Items.Add(varUncheck)
        End If
        If iMainForm.NetworkToken.nUserFunction(58) <> "" Then
            Dim varUncheck As String = iMainForm.NetworkToken.nUserFunction(58).ToString
            FuncForGroup.IsGroup(varUncheck)
            Me.UncheckAspect.Items.Add(varUncheck)
        End If
        If iMainForm.NetworkToken.nUserFunction(76) <> "" Then
            Dim varUncheck As String = iMainForm.NetworkToken.nUserFunction(76).ToString
            FuncForGroup.IsGroup(varUncheck)
            Me.UncheckAspect.Items.Add(varUncheck)
        End If
        If iMainForm.NetworkToken.nUserFunction(77) <> "" Then
            Dim varUncheck As String = iMainForm.NetworkToken.nUserFunction(77).ToString
            FuncForGroup.IsGroup(varUncheck)
            Me.UncheckAspect.Items.Add(varUncheck)
        End If
        ' The integer count is used as a Boolean, so any nonzero count selects the first entry.
        If UncheckAspect.Items.Count Then UncheckAspect.SelectedIndex = 0
        Me.OrderFunction.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36091))
        Me.OrderFunction.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36134))
        Me.OrderFunction.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36151))
        Me.OrderFunction.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36228))
        Me.OrderFunction.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(48520))
        Me.OrderFunction.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(47725))
        Me.OrderFunction.Items.Add(iMainForm.SolutionStream.BatchBuildCommand(36281))
        ' The lists must be loaded before SelectedIndex is set below, because the change event
        ' reads them.
        xobjectsSet = iMainForm.DiskScope.GetTableNumbers(iMainForm.SolutionStream.BatchBuildCommand(8761), iMainForm.NetworkToken.nUserFunction(25).ToString)
        nauthorUserNameObject = iMainForm.DiskScope.GetParcelNames(iMainForm.SolutionStream.BatchBuildCommand(8761), iMainForm.NetworkToken.nUserFunction(25).ToString, True)
        classNameSuperClassObject = iMainForm.DiskScope.GetTableNumbers(iMainForm.SolutionStream.BatchBuildCommand(8752), iMainForm.NetworkToken.nUserFunction(58).ToString)
        myZipFileName = iMainForm.DiskScope.GetTableNumbers(iMainForm.SolutionStream.BatchBuildCommand(8777), iMainForm.NetworkToken.nUserFunction(57).ToString)
        nallowClosePopupObject = iMainForm.DiskScope.GetTableNumbers(iMainForm.SolutionStream.BatchBuildCommand(8768), iMainForm.NetworkToken.nUserFunction(71).ToString)
        MyField = iMainForm.DiskScope.GetParcelNames(iMainForm.SolutionStream.BatchBuildCommand(8768), iMainForm.NetworkToken.nUserFunction(71).ToString, True)
        AutoRevert = iMainForm.DiskScope.GetParcelNames(iMainForm.SolutionStream.BatchBuildCommand(58619), iMainForm.NetworkToken.nUserFunction(52).ToString, True)
        MyPoints = iMainForm.DiskScope.GetParcelNames(iMainForm.SolutionStream.BatchBuildCommand(8761), iMainForm.NetworkToken.nUserFunction(76).ToString, True)
        ListAspectRatio = iMainForm.DiskScope.GetParcelNames(iMainForm.SolutionStream.BatchBuildCommand(8761), iMainForm.NetworkToken.nUserFunction(77).ToString, True)
        ' Picks the first category that has data, in category order. With no data anywhere,
        ' category 0 is chosen, and SelectPackage shows the placeholder unless FuncForGroup
        ' reports groups for it.
        If xobjectsSet.Count > 0 Or nauthorUserNameObject.Count > 0 Then
            OrderFunction.SelectedIndex = 0
        ElseIf nallowClosePopupObject.Count > 0 Then
            OrderFunction.SelectedIndex = 1
        ElseIf MyField.Count > 0 Then
            OrderFunction.SelectedIndex = 1
        ElseIf classNameSuperClassObject.Count > 0 Then
            OrderFunction.SelectedIndex = 2
        ElseIf myZipFileName.Count > 0 Then
            OrderFunction.SelectedIndex = 3
        ElseIf AutoRevert.Count > 0 Then
            OrderFunction.SelectedIndex = 4
        ElseIf MyPoints.Count > 0 Then
            OrderFunction.SelectedIndex = 5
        ElseIf ListAspectRatio.Count > 0 Then
            OrderFunction.SelectedIndex = 6
        Else
            OrderFunction.SelectedIndex = 0
        End If
    End Sub
End Class
End Namespace
