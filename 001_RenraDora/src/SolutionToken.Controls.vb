' Controls of the forms as other modules call them: the k-th control a form declares is read through the k-th name of the obfuscator's list (the one StreamLayout.Designer.vb spells out).

Partial Class SolutionToken
    Friend Function UnregisterProject() As System.Windows.Forms.ComboBox
        Return TypeParcel
    End Function

    Friend Function UncheckView() As System.Windows.Forms.ComboBox
        Return cboNumbers
    End Function

    Friend Function FormatGroup() As System.Windows.Forms.RadioButton
        Return rbtNoDelXdata
    End Function

    Friend Function LoadMethod() As System.Windows.Forms.RadioButton
        Return rbtExistXdata
    End Function

    Friend Function ChangeReference() As System.Windows.Forms.RadioButton
        Return rbtNewXdata
    End Function

    Friend Function PrintTextFile() As System.Windows.Forms.TextBox
        Return TextBox2
    End Function

    Friend Function BuildSelection() As System.Windows.Forms.CheckBox
        Return CheckBox2
    End Function

    Friend Function InsertTextFile() As System.Windows.Forms.TextBox
        Return txtNumbers
    End Function

    Friend Function BuildActivator() As System.Windows.Forms.CheckBox
        Return chkWithoutNumer
    End Function

    Friend Function GenerateDialog() As System.Windows.Forms.CheckBox
        Return chkDelOtherBlocks
    End Function

    Friend Function OrderStream() As System.Windows.Forms.CheckBox
        Return chkRename
    End Function

    Friend Function OrderMethod() As System.Windows.Forms.CheckBox
        Return chkNumeration
    End Function

    Friend Function ExitWindow() As System.Windows.Forms.CheckBox
        Return chkNumberChange
    End Function

    Friend Function ResolveConfig() As System.Windows.Forms.CheckBox
        Return chkAllWithoutN
    End Function

End Class
