' ActivityResolver's group-member lookup (after frmSelObjProperty.GetGroupSSet in 004), and its TypeParcel handler, whose body no file of the part holds: it throws NotSupportedException naming itself.

Partial Class ActivityResolver

    ''' <summary>The members of the group named by setting: the whole-group entry of each category (frmSelObjProperty's GetGroupSSet in part 004).</summary>
    Private Function EditCommand(ByVal setting As Object) As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
        Return ImageAttribute.acv(CStr(setting))
    End Function

End Class

Partial Class ActivityResolver

    ''' <summary>
    ''' The TypeParcel handler that New attaches. Without this member the name bound to the
    ''' command Sub ProcessService.QuoteDialog; the list it fills (frmSelObjProperty's category
    ''' handler in part 004) reads texts that are in no file of this part.
    ''' </summary>
    Private Sub QuoteDialog(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("ActivityResolver.QuoteDialog: the TypeParcel handler is in no file of this part")
    End Sub

End Class
