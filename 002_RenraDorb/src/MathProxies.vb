' Proxies of arithmetic and conversions: one framework member each.

Partial Friend Class ActionInfo
    Friend Shared Function Round(ByVal d As Double) As Double
        Return Math.Round(d)
    End Function
End Class

Partial Friend Class ControlProvider
    Friend Shared Function Floor(ByVal d As Double) As Double
        Return Math.Floor(d)
    End Function
End Class

Partial Friend Class ActivityContext
    Friend Shared Function NavigateCondition(ByVal d As Double) As Double
        Return Math.Round(d)
    End Function
End Class

Partial Friend Class ActivityDictionary
    Friend Shared Function NavigateCondition(ByVal d As Double) As Double
        Return Math.Floor(d)
    End Function
End Class
