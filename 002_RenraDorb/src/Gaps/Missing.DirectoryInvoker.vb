' DirectoryInvoker's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module DirectoryInvoker
    Public Function Refresh() As Boolean
        Throw New NotSupportedException("DirectoryInvoker.Refresh")
    End Function
End Module
