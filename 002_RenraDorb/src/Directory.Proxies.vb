' Proxies the obfuscator placed on the part's own modules (Directory, TreeNodeStream): one framework member each.

Partial Module Directory
    Friend Sub NavigateCondition(Of TKey, TValue)(ByVal items As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal value As TValue)
        items.Add(key, value)
    End Sub
End Module
