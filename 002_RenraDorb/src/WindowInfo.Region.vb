' The region WindowInfo's dialog leaves behind, under the name ClientOptions reads it by: its one Rect, myRegion.

Partial Friend Class WindowInfo
    Friend ReadOnly Property yh As System.Windows.Rect
        Get
            Return myRegion
        End Get
    End Property
End Class
