' WindowLayout is a third copy of the selection dialog (PartitionType, frmSelObjProperty), with its helpers on named
' classes. They join what frmSelObjProperty calls at the same places: EntityTools.Collect is RegistryContext's QueryDataTable (lists) or SelectPolyline (ids). The
' category handler is declared nowhere; it throws.

Friend Class EntityTools
    Friend Shared Function Collect(ByVal layerName As String, ByVal color As String, Optional ByVal flag As Boolean = False) As List(Of Object)
        Return RegistryContext.QueryDataTable(layerName, color, flag)
    End Function

    Friend Shared Function Collect(ByVal layerName As String, ByVal color As String, ByVal item As Object) As List(Of Teigha.DatabaseServices.ObjectId)
        Return RegistryContext.SelectPolyline(layerName, color, item)
    End Function

    Friend Shared Function Collect(ByVal layerName As String, ByVal color As String, ByVal flag As Boolean, ByVal item As Object) As List(Of Teigha.DatabaseServices.ObjectId)
        Return RegistryContext.SelectPolyline(layerName, color, flag, CStr(item))
    End Function
End Class

Partial Public Class WindowLayout
    Private Sub TypeParcel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("WindowLayout.TypeParcel_SelectedIndexChanged")
    End Sub
End Class
