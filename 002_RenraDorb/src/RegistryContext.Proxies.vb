' Proxies the obfuscator placed on the part's own modules (Directory, TreeNodeStream): one framework member each.

Partial Module RegistryContext
    Friend Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.TabStop = value
    End Sub
End Module
