' ProcessLoader's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Friend Class ProcessLoader
    Friend Shared Sub NavigateCondition(ByVal sets As Object, ByVal stage As Object, ByVal text As String, ByVal opts As LineInfo)
        Throw New NotSupportedException("ProcessLoader.NavigateCondition")
    End Sub

    Friend Shared Sub NavigateCondition(ByVal ids As Object, ByVal points As Object, ByVal count As Object)
        Throw New NotSupportedException("ProcessLoader.NavigateCondition")
    End Sub

    Friend Shared Sub NavigateCondition(ByVal sets As Object, ByVal opts As LineInfo)
        Throw New NotSupportedException("ProcessLoader.NavigateCondition")
    End Sub
End Class
