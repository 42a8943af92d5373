' DatabaseDictionary's and OutlineSettings' members that no file of any part holds: each throws NotSupportedException naming itself.

Partial Module DatabaseDictionary
    Public Function NavigateReference(ByVal points As List(Of ConfigStream), ByVal locator As Long, ByVal key As Object) As Boolean
        Throw New NotSupportedException("DatabaseDictionary.NavigateReference")
    End Function
End Module
