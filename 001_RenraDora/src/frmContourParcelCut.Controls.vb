' Controls of the forms as other modules call them: the k-th control a form declares is read through the k-th name of the obfuscator's list (the one StreamLayout.Designer.vb spells out).

Partial Class frmContourParcelCut
    Friend Function DisableServer() As System.Windows.Forms.TextBox
        Return txtAngle
    End Function

    Friend Function FormatActivator() As System.Windows.Forms.TextBox
        Return txtXmlArea
    End Function

    Friend Function ViewXmlFile() As System.Windows.Forms.ComboBox
        Return ComboBox1
    End Function

    Friend Function AttachComponent() As System.Windows.Forms.TextBox
        Return TextBox1
    End Function

    Friend Function RebuildGroup() As System.Windows.Forms.CheckBox
        Return CheckBox1
    End Function

End Class
