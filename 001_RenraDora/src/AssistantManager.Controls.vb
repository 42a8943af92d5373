' Controls of the forms as other modules call them: the k-th control a form declares is read through the k-th name of the obfuscator's list (the one StreamLayout.Designer.vb spells out).

Partial Class AssistantManager
    Friend Function DisableServer() As System.Windows.Forms.TextBox
        Return txtAngleParall
    End Function

    Friend Function FormatActivator() As System.Windows.Forms.TextBox
        Return txtXmlArea
    End Function

    Friend Function DetachFunction() As System.Windows.Forms.TextBox
        Return TextBox1
    End Function

    Friend Function InsertOutline() As System.Windows.Forms.CheckBox
        Return CheckBox1
    End Function

    Friend Function EditPane() As System.Windows.Forms.TextBox
        Return txtDistance
    End Function

    Friend Function BuildActivator() As System.Windows.Forms.TextBox
        Return txtAngle2
    End Function

End Class
