' FunctionLayout's members under the names the files call them by.
Imports Teigha.DatabaseServices

Partial Module FunctionLayout
    Public Function NavigateReference(ByVal tableName As String, ByVal setId As ObjectId, ByRef GetXDataIndex As List(Of Integer), ByRef getXdataHeaders As List(Of Object)) As List(Of Object)
        Return GetTableLayout(tableName, setId, GetXDataIndex, getXdataHeaders)
    End Function

    Public Sub NavigateReference(ByVal setId As ObjectId, ByVal xHeaders As List(Of Integer), ByVal xdatas As List(Of Object))
        SetTableLayout(setId, xHeaders, xdatas)
    End Sub
End Module
