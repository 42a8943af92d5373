' LineInfo's members under the names its callers read them by.

Partial Class LineInfo
    Public ReadOnly Property zg As Boolean
        Get
            Return execution
        End Get
    End Property
End Class

' The numbering options the global module's main run reads (it took them from a form type declared nowhere): LineInfo
' is 004's frmTabOrder, which NetworkToken reads at the same places, so each is the control the twin designer names
' (TypeParcel, chkNumeration, chkAllWithoutN, txtNumbers, chkNumberChange, chkRename, rbtNoDelXdata, rbtExistXdata,
' CheckBox2, chkDelOtherBlocks), zi and zj the two flags its CheckBox1 and CheckBox3 set (the twin's DeleteBlockFromContour and
' DeleteOldBlockFromContour).
Partial Class LineInfo
    Public Property zi As Boolean
        Get
            Return valBuildTPlin
        End Get
        Set(ByVal value As Boolean)
            valBuildTPlin = value
        End Set
    End Property

    Public Property zj As Boolean
        Get
            Return valInfoTPlin
        End Get
        Set(ByVal value As Boolean)
            valInfoTPlin = value
        End Set
    End Property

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
