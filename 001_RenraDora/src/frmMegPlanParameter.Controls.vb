' Controls of the forms as other modules call them: the k-th control a form declares is read through the k-th name of the obfuscator's list (the one StreamLayout.Designer.vb spells out).

Partial Class frmMegPlanParameter
    Friend Function DeployNode() As System.Windows.Forms.CheckBox
        Return chkCreateOZ
    End Function

    Friend Function FormatActivator() As System.Windows.Forms.CheckBox
        Return chkCreateOks
    End Function

    Friend Function DisposeResource() As System.Windows.Forms.CheckBox
        Return chkCreateParcel
    End Function

    Friend Function UncheckControl() As System.Windows.Forms.CheckBox
        Return chkCraeteBlock
    End Function

    Friend Function InsertOutline() As System.Windows.Forms.CheckBox
        Return chkCreateKD
    End Function

    Friend Function BuildSelection() As System.Windows.Forms.CheckBox
        Return chkRenameBlock
    End Function

End Class
