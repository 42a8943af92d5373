' The licence dialog's picture, read from a resource the part does not hold: it throws NotSupportedException naming itself.

Partial Friend Class EmulatorList
    Friend Shared Function NavigateReference() As System.Drawing.Image
        Throw New NotSupportedException("EmulatorList.NavigateReference")
    End Function
End Class
