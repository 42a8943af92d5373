' PageLayout's readiness check under the name StreamAttribute and EmulatorLoader call it by: DatabaseStack's settings load (EmulatorLoader calls it where 004's DatabaseQueue calls MenuSettings' load).

Partial Friend Class PageLayout
    Friend Shared Function NavigateCondition() As Boolean
        Return DatabaseStack.NavigateReference()
    End Function
End Class
