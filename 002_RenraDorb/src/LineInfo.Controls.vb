' LineInfo is 004's frmTabOrder and FormContext its ImageService: the getters FormContext reads the dialog's options by are the controls ImageService reads at the same places, named in the twin designer's Name lines (TextBox2, TypeParcel, rbtExistXdata, chkWithoutNumer, cboNumbers, rbtNewXdata, CheckBox2), which LineInfo declares under those names.

Partial Public Class LineInfo
    Friend Function DeployMemory() As System.Windows.Forms.RadioButton
        Return rbtExistXdata
    End Function

    Friend Function RemoveActivity() As System.Windows.Forms.TextBox
        Return TextBox2
    End Function

    Friend Function LoadEditor() As System.Windows.Forms.RadioButton
        Return rbtNewXdata
    End Function

    Friend Function PublishBuilder() As System.Windows.Forms.ComboBox
        Return TypeParcel
    End Function

    Friend Function CleanMenuItem() As System.Windows.Forms.CheckBox
        Return chkWithoutNumer
    End Function

    Friend Function ListStream() As System.Windows.Forms.CheckBox
        Return CheckBox2
    End Function

    Friend Function OrderFile() As System.Windows.Forms.ComboBox
        Return cboNumbers
    End Function
End Class

Partial Friend Class ConditionSite
    Friend Shared Function NavigateReference(ByVal box As System.Windows.Forms.RadioButton) As Boolean
        Return box.Checked
    End Function
End Class
