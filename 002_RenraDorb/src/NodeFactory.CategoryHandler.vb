' NodeFactory's category handler: the constructor hands ExitMethod to TypeParcel's SelectedIndexChanged, which no file
' of any part holds. NodeFactory is another copy of XmlFileManager's dialog (004's frmDeclareDigitLn, the same five
' categories at strings 36171..36361, the twin's 36091..36281): written from the twin's TypeParcel_SelectedIndexChanged,
' with this dialog's placeholder PathTemp (36431, the twin's 36351) and all-groups entry 36404 (the twin's 36324).

Partial Class NodeFactory
    Private Sub ExitMethod(ByVal sender As Object, ByVal e As EventArgs)
        cboNumbers.Items.Clear()
        Dim index As Long
        Dim lists As List(Of Object)() = {GirlsGor, commonGor, superrareGor, ultraGor, legendaryGor}
        Dim subLists As List(Of Object)() = {blackGor, rareGor, Nothing, Nothing, Nothing}
        Dim prefixes As Integer() = {8761, 8768, 0, 8777, 8761}
        Dim k As Integer = TypeParcel.SelectedIndex
        If k < 0 Or k > 4 Then Exit Sub
        On Error Resume Next
        If lists(k).Count = 0 And (subLists(k) Is Nothing OrElse subLists(k).Count = 0) Then
            cboNumbers.Items.Add(PathTemp)
        Else
            cboNumbers.Items.Add(TreeNodeSerializer.NavigateCondition(36404))
            If k <> 2 Then
                For index = 0 To lists(k).Count - 1
                    cboNumbers.Items.Add(TreeNodeSerializer.NavigateCondition(prefixes(k)) & lists(k)(index).ToString)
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
End Class
