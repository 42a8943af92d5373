' DatabaseDictionary's and OutlineSettings' members that no file of any part holds: each throws NotSupportedException naming itself.

Partial Module DatabaseDictionary
    Private Function aax(ByVal points As List(Of ConfigStream), ByVal point As ConfigStream) As Long
        Throw New NotSupportedException("DatabaseDictionary.aax")
    End Function
End Module
