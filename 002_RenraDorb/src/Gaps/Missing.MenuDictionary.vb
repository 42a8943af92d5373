' The outline jig's drawing colour, which no file of any part gives: it throws NotSupportedException naming itself.

Partial Friend Class MenuDictionary
    Friend Shared Function NavigateReference() As System.Drawing.Color
        Throw New NotSupportedException("MenuDictionary.NavigateReference")
    End Function
End Class

' StoreStream's spelling of the same colour.
Partial Friend Class WindowSerializer
    Friend Shared Function NavigateCondition() As System.Drawing.Color
        Throw New NotSupportedException("WindowSerializer.NavigateCondition")
    End Function
End Class
