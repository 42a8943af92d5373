' SolutionScope's member that WindowSet calls: the slot's text (004's frmSelObjTable takes GroupNames(i).ToString at the same places).

Partial Friend Class SolutionScope
    Friend Shared Function GetColor(ByVal key As String) As String
        Return key.ToString()
    End Function
End Class
