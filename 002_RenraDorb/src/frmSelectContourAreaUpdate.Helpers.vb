' frmSelectContourAreaUpdate's helpers under the names it calls them by, where another file holds them: GetXData is FunctionLayout's table reader, AssemblyHash DirectoryInvoker's group reader, AreasBetween DatabaseDictionary's angle at a vertex.

Partial Class frmSelectContourAreaUpdate
    Private Function GetXData(ByVal tableName As String, ByVal setId As Teigha.DatabaseServices.ObjectId, ByRef numbers As List(Of Integer), ByRef values As List(Of Object)) As List(Of Object)
        Return FunctionLayout.GetTableLayout(tableName, setId, numbers, values)
    End Function

    Private Function AssemblyHash(ByVal groupName As Object, ByVal altCode As Boolean) As List(Of ConfigStream)
        Return DirectoryInvoker.NavigateReference(groupName, altCode)
    End Function

    Private Function AreasBetween(ByVal x1 As Double, ByVal y1 As Double, ByVal centerX As Double, ByVal centerY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        Return DatabaseDictionary.NavigateReference(x1, y1, centerX, centerY, x2, y2)
    End Function
End Class

' CheckString is BitmapTable's find-or-create of a group by name (004's twin form calls FuncForGroup.IsGroup on the same setting at this point).
Partial Class frmSelectContourAreaUpdate
    Private Function CheckString(ByVal name As String) As Boolean
        Return BitmapTable.NavigateCondition(name)
    End Function
End Class
