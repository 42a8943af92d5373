' The stored region frame DiskLayout's dialog reads (index 0 of its region list). No file of any part
' declares GlobalPubClass; reading the frame throws NotSupportedException naming itself.

Friend Class GlobalPubClass
    Friend Class clsDiskLayout
        Friend Shared ReadOnly Property KPFrame As System.Windows.Rect
            Get
                Throw New NotSupportedException("GlobalPubClass.clsDiskLayout.KPFrame")
            End Get
        End Property
    End Class
End Class
