' Proxies the obfuscator placed on the part's own module PackageService: one host member each.

Partial Module PackageService
    Friend Function NavigateCondition(ByVal method As Teigha.Colors.ColorMethod, ByVal index As Short) As Teigha.Colors.Color
        Return Teigha.Colors.Color.FromColorIndex(method, index)
    End Function
End Module
