' DatabaseStack's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module DatabaseStack
    Public Function Prepare() As Boolean
        Throw New NotSupportedException("DatabaseStack.Prepare")
    End Function
End Module
