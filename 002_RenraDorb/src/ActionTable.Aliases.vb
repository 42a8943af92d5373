' ActionTable's members under the names the files call them by.

Partial Module ActionTable
    Public Function NavigateReference(ByVal tableName As String) As Boolean
        Return TableExists(tableName)
    End Function

    Public Function acp(ByVal tableName As String) As Teigha.DatabaseServices.ObjectId
        Return FindTableId(tableName)
    End Function
End Module
