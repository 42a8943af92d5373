' The outline jig's drawing colour, which no file of any part gives: it throws NotSupportedException naming itself.

Partial Friend Class MenuDictionary
    Friend Shared Function NavigateReference() As System.Drawing.Color
        Throw New NotSupportedException("MenuDictionary.NavigateReference")
    End Function
End Class
