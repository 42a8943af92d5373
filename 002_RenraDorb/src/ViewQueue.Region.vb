' The region ViewQueue's dialog leaves behind, under the name ConfigList reads it by: its one Rect, previewRegion.

Partial Class ViewQueue
    Friend ReadOnly Property qt As System.Windows.Rect
        Get
            Return previewRegion
        End Get
    End Property
End Class
