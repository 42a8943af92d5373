' Controls of the forms as other modules call them: the k-th control a form declares is read through the k-th name of the obfuscator's list (the one StreamLayout.Designer.vb spells out).

Partial Class StreamService
    Friend Function DisableServer() As System.Windows.Forms.CheckBox
        Return chkRenameBlock
    End Function

    Friend Function DeployNode() As System.Windows.Forms.CheckBox
        Return chkCraeteBlock
    End Function

End Class
