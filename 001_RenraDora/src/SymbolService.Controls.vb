' Controls of the forms as other modules call them: the k-th control a form declares is read through the k-th name of the obfuscator's list (the one StreamLayout.Designer.vb spells out).

Partial Class SymbolService
    Friend Function ReduceProject() As System.Windows.Forms.ComboBox
        Return TypeParcel
    End Function

    Friend Function ChangeReference() As System.Windows.Forms.CheckBox
        Return chkNotRename
    End Function

End Class
