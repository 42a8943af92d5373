' RegistryContext's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module RegistryContext
    Friend Function SelectPolyline(ByVal layerName As String, ByVal color As String, ByVal flag As Object, Optional ByVal number As String = "") As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("RegistryContext.SelectPolyline")
    End Function

    Friend Function QueryDataTable(ByVal layerName As String, ByVal color As String, Optional ByVal flag As Boolean = False) As List(Of Object)
        Throw New NotSupportedException("RegistryContext.QueryDataTable")
    End Function
End Module
