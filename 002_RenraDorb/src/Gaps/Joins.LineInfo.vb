' LineInfo's members under the names its callers read them by.

Partial Class LineInfo
    Public ReadOnly Property zg As Boolean
        Get
            Return execution
        End Get
    End Property
End Class
