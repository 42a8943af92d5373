' PartitionType's category handler and its one-argument ExitCommand (the "all" lookup), which no file of any part holds
' under these names. PartitionType is another copy of WindowSet's pick dialog (004's frmSelObjTable): the "all" lookup
' is WindowFactory.SelectAll, as WindowSet calls it at the same place, and the handler is written from the twin's
' TypeParcel_SelectedIndexChanged, with this dialog's strings (the all-groups entry 36404, as in WindowSet).

Partial Public Class PartitionType
    ''' <summary>
    ''' Fills cboNumbers for the chosen package: promptText when its lists are empty and its group
    ''' (named by the package text) has no members, else the all-groups entry, then its numbers
    ''' (behind strings 8761, 8768 or 8777) and names; item 0 is selected.
    ''' </summary>
    Private Sub ResolveDirectory(ByVal sender As Object, ByVal e As EventArgs)
        cboNumbers.Items.Clear()
        Dim index As Long
        Dim lists As List(Of Object)() = {package1Activities, package2Activities, package3Activities, package4Activities, package5Activities, package6Activities, package7Activities}
        Dim subLists As List(Of Object)() = {package1ExtraActivities, package2ExtraActivities, Nothing, Nothing, Nothing, Nothing, Nothing}
        Dim prefixes As Integer() = {8761, 8768, 0, 8777, 0, 0, 0}
        Dim k As Integer = TypeParcel.SelectedIndex
        If k < 0 Or k > 6 Then Exit Sub
        On Error Resume Next
        If lists(k).Count = 0 And (subLists(k) Is Nothing OrElse subLists(k).Count = 0) And BitmapTable.acm(TypeParcel.Text) = 0 Then
            cboNumbers.Items.Add(promptText)
        Else
            cboNumbers.Items.Add(DeviceSite.NavigateReference(36404))
            If k <> 2 Then
                For index = 0 To lists(k).Count - 1
                    cboNumbers.Items.Add(If(prefixes(k) = 0, "", DeviceSite.NavigateReference(prefixes(k))) & lists(k)(index).ToString)
                Next
            End If
            If subLists(k) IsNot Nothing Then
                For index = 0 To subLists(k).Count - 1
                    cboNumbers.Items.Add(subLists(k)(index).ToString)
                Next
            End If
        End If
        cboNumbers.SelectedIndex = 0
    End Sub

    Private Function ExitCommand(ByVal settingName As Object) As List(Of Teigha.DatabaseServices.ObjectId)
        Return WindowFactory.SelectAll(CStr(settingName))
    End Function
End Class
