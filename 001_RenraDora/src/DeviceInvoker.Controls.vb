' Controls of the forms as other modules call them: the k-th control a form declares is read through the k-th name of the obfuscator's list (the one StreamLayout.Designer.vb spells out).

Partial Class DeviceInvoker
    Friend Function UnregisterProject() As System.Windows.Forms.Button
        Return CommandButton2
    End Function

End Class
