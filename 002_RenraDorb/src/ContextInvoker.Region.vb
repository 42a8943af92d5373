' The region ContextInvoker's dialog leaves behind, under the name PageTable reads it by: its one Rect, range.

Partial Friend Class ContextInvoker
    Friend ReadOnly Property yi As System.Windows.Rect
        Get
            Return range
        End Get
    End Property
End Class
