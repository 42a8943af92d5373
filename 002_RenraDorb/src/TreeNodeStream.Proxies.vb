' Proxies the obfuscator placed on the part's own modules (Directory, TreeNodeStream): one framework member each.

Partial Module TreeNodeStream
    Friend Function NavigateCondition() As List(Of Integer)
        Return New List(Of Integer)()
    End Function
End Module
