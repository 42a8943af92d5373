' Proxies the obfuscator placed on the part's own modules (Directory, TreeNodeStream): one framework member each.

Partial Module Directory
    Friend Sub NavigateCondition(Of TKey, TValue)(ByVal items As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        items.Add(key, value)
    End Sub
End Module

Partial Module TreeNodeStream
    Friend Function NavigateCondition() As List(Of Integer)
        Return New List(Of Integer)()
    End Function
End Module

Partial Module RegistryContext
    Friend Sub NavigateCondition(ByVal control As System.Windows.Forms.Control, ByVal value As Boolean)
        control.TabStop = value
    End Sub
End Module
