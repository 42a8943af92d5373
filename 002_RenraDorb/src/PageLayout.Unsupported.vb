' PageLayout's members whose body no file of the part holds: each throws NotSupportedException naming itself.
Imports Teigha.DatabaseServices

Partial Friend Class PageLayout
    Friend Shared ReadOnly pathHeader As String

End Class

' MenuItemQueue's data-path check, which no file of any part holds.
Partial Friend Class PageLayout
    Friend Shared Function CheckDataPath() As Boolean
        Throw New NotSupportedException("PageLayout.CheckDataPath")
    End Function

    Friend Shared ReadOnly Property DataPath As String
        Get
            Throw New NotSupportedException("PageLayout.DataPath")
        End Get
    End Property
End Class
