' SolutionScope's member that WindowSet calls and no file of any part holds: it throws NotSupportedException naming itself.

Partial Friend Class SolutionScope
    Friend Shared Function GetColor(ByVal key As String) As String
        Throw New NotSupportedException("SolutionScope.GetColor")
    End Function
End Class
