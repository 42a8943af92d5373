' The numbering options the global module's main run reads (it took them from a form type declared nowhere): LineInfo
' is 004's frmTabOrder, which NetworkToken reads at the same places, so each is the control the twin designer names
' (TypeParcel, chkNumeration, chkAllWithoutN, txtNumbers, chkNumberChange, chkRename, rbtNoDelXdata, rbtExistXdata,
' CheckBox2, chkDelOtherBlocks). The run reads the two flags its CheckBox1 and CheckBox3 set as valBuildTPlin and valInfoTPlin
' (the twin's DeleteBlockFromContour and DeleteOldBlockFromContour).
Partial Class LineInfo
    Public Function HideTreeNode() As System.Windows.Forms.ComboBox
        Return TypeParcel
    End Function

    Public Function DetachCommand() As System.Windows.Forms.CheckBox
        Return chkNumeration
    End Function

    Public Function BatchBuildPlugin() As System.Windows.Forms.CheckBox
        Return chkAllWithoutN
    End Function

    Public Function AllocateMenu() As System.Windows.Forms.TextBox
        Return txtNumbers
    End Function

    Public Function ClearConnection() As System.Windows.Forms.CheckBox
        Return chkNumberChange
    End Function

    Public Function JoinAction() As System.Windows.Forms.CheckBox
        Return chkRename
    End Function

    Public Function RemoveProject() As System.Windows.Forms.RadioButton
        Return rbtNoDelXdata
    End Function

    Public Function UpdateQueue() As System.Windows.Forms.RadioButton
        Return rbtExistXdata
    End Function

    Public Function CloneQueue() As System.Windows.Forms.CheckBox
        Return CheckBox2
    End Function

    Public Function PrintDatabase() As System.Windows.Forms.CheckBox
        Return chkDelOtherBlocks
    End Function
End Class
