' MenuSettings's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Friend Class MenuSettings
    Friend Shared Function NavigateCondition(ByVal pos As Object, ByVal points As Object, ByRef foundId As Teigha.DatabaseServices.ObjectId, ByRef foundText As String, ByVal flag As Object) As Integer
        Throw New NotSupportedException("MenuSettings.NavigateCondition")
    End Function
End Class
