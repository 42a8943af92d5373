' Controls of the forms as other modules call them: the k-th control a form declares is read through the k-th name of the obfuscator's list (the one StreamLayout.Designer.vb spells out).

Partial Class Form
    Friend Function ReduceProject() As System.Windows.Forms.TextBox
        Return txtXmlArea
    End Function

End Class
