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

Partial Class ActivityDictionary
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

Partial Class ConfigContext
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

Partial Class StreamService
    Friend Function DisableServer() As System.Windows.Forms.CheckBox
        Return chkRenameBlock
    End Function

    Friend Function DeployNode() As System.Windows.Forms.CheckBox
        Return chkCraeteBlock
    End Function

End Class

Partial Class SymbolService
    Friend Function ReduceProject() As System.Windows.Forms.ComboBox
        Return TypeParcel
    End Function

    Friend Function ChangeReference() As System.Windows.Forms.CheckBox
        Return chkNotRename
    End Function

End Class

Partial Class NodeResolver
End Class

Partial Class DeviceInvoker
    Friend Function UnregisterProject() As System.Windows.Forms.Button
        Return CommandButton2
    End Function

End Class
