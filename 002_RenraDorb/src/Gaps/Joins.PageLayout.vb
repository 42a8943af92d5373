' PageLayout's readiness check under the name StreamAttribute and EmulatorLoader call it by: DatabaseStack's IsActive, as DatabaseStack.NavigateReference() reads it.

Partial Friend Class PageLayout
    Friend Shared Function NavigateCondition() As Boolean
        Return DatabaseStack.IsActive
    End Function
End Class
