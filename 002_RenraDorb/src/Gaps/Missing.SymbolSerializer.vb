' The licence dialog's picture, read from a resource the part does not hold: it throws NotSupportedException naming itself.

Partial Friend Class SymbolSerializer
    Friend Shared Function NavigateCondition() As System.Drawing.Image
        Throw New NotSupportedException("SymbolSerializer.NavigateCondition")
    End Function
End Class
