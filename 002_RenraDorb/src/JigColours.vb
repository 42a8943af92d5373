' The outline jigs' drawing colour (InstanceLoader and StoreStream draw as 004's DeviceToken does: clear, colour, line width), which 004's twin gives as yellow.

Partial Friend Class MenuDictionary
    Friend Shared Function NavigateReference() As System.Drawing.Color
        Return System.Drawing.Color.Yellow
    End Function
End Class

' StoreStream's spelling of the same colour.
Partial Friend Class WindowSerializer
    Friend Shared Function NavigateCondition() As System.Drawing.Color
        Return System.Drawing.Color.Yellow
    End Function
End Class
