' DatabaseStack's licence check under the name WindowSet calls it by: the gate's own check, which stays in force.

Partial Module DatabaseStack
    Public Function CheckLicense() As Boolean
        Return Directory.NavigateReference()
    End Function
End Module
