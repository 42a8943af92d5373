' The pick dialog WindowSet's category handler, which no file of any part holds under that name: written from its twin
' 004's frmSelObjTable (TypeParcel_SelectedIndexChanged; LoadEditor its TypeParcel, DeployMemory its cboNumbers). This
' dialog's strings sit 80 places after the twin's (36171..36431 for 36091..36351), so the all-groups entry is 36404.

Partial Class WindowSet
    ''' <summary>
    ''' Fills DeployMemory for the chosen category: docinxml when its lists are empty and its group
    ''' (named by the category text) has no members, else the all-groups entry, then its numbers
    ''' (behind strings 8761, 8768 or 8777) and names; item 0 is selected.
    ''' </summary>
    Private Sub DisposeEmulator(ByVal sender As Object, ByVal e As EventArgs)
        DeployMemory.Items.Clear()
        Dim index As Long
        Dim lists As List(Of Object)() = {relative, containerValue, timerMap, addressPosition, container, syncObjectHeader, cancelToken}
        Dim subLists As List(Of Object)() = {Variablecustom, variableToken, Nothing, Nothing, Nothing, Nothing, Nothing}
        Dim prefixes As Integer() = {8761, 8768, 0, 8777, 0, 0, 0}
        Dim k As Integer = LoadEditor.SelectedIndex
        If k < 0 Or k > 6 Then Exit Sub
        On Error Resume Next
        If lists(k).Count = 0 And (subLists(k) Is Nothing OrElse subLists(k).Count = 0) And BitmapTable.acm(LoadEditor.Text) = 0 Then
            DeployMemory.Items.Add(docinxml)
        Else
            DeployMemory.Items.Add(DeviceSite.GetString(36404))
            If k <> 2 Then
                For index = 0 To lists(k).Count - 1
                    DeployMemory.Items.Add(If(prefixes(k) = 0, "", DeviceSite.GetString(prefixes(k))) & lists(k)(index).ToString)
                Next
            End If
            If subLists(k) IsNot Nothing Then
                For index = 0 To subLists(k).Count - 1
                    DeployMemory.Items.Add(subLists(k)(index).ToString)
                Next
            End If
        End If
        DeployMemory.SelectedIndex = 0
    End Sub
End Class
