' frmSelObjProperty is PartitionType's named twin (the same selection dialog with readable helper names). Its helpers
' join where the part already holds them under those names: the lookups are RegistryContext's QueryDataTable and
' SelectPolyline, the hand-over is MethodLoader's PickEntities (as in PartitionType),
' closing is the form's Close (PartitionType closes at the same places), and the licence test is the gate's check.
' Its category handler, the layer selection and the licence reload are declared nowhere; they throw.

Partial Public Class frmSelObjProperty
    Private Function CreateTextDirectory(ByVal layerName As String, ByVal color As String, Optional ByVal flag As Boolean = False) As List(Of Object)
        Return RegistryContext.QueryDataTable(layerName, color, flag)
    End Function

    Private Function OpenStyle(ByVal layerName As String, ByVal color As String, ByVal flag As Object, Optional ByVal number As String = "") As List(Of Teigha.DatabaseServices.ObjectId)
        Return RegistryContext.SelectPolyline(layerName, color, flag, number)
    End Function

    Private Sub ExecutionSettings(ByVal dialog As System.Windows.Forms.Form, ByVal ids As List(Of Teigha.DatabaseServices.ObjectId))
        MethodLoader.PickEntities(dialog, ids)
    End Sub

    Private Sub MonitorUtility(ByVal dialog As System.Windows.Forms.Form)
        dialog.Close()
    End Sub

    Private Function LayerInfo() As Boolean
        Return Directory.NavigateReference()
    End Function

    Private Sub CloseContext(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("frmSelObjProperty.CloseContext")
    End Sub
End Class
