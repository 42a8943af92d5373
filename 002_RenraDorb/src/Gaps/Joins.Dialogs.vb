' The dialogs' flags under the names their callers read them by.

Partial Class LineInfo
    Public ReadOnly Property zg As Boolean
        Get
            Return execution
        End Get
    End Property
End Class

Partial Class XmlFileManager
    Public ReadOnly Property ko As Boolean
        Get
            Return FlagReaded
        End Get
    End Property
End Class
