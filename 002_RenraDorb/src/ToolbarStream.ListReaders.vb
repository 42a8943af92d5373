' ToolbarStream's list readers, which no file of any part holds: each throws NotSupportedException naming itself.

Partial Public Class ToolbarStream
    Private Function ExtractActivator(ByVal prefix As String, ByVal layerName As Object) As List(Of ConnectionService)
        Throw New NotSupportedException("ToolbarStream.ExtractActivator")
    End Function

    Private Function PublishForm(ByVal prefix As String, ByVal layerName As Object) As List(Of ConnectionService)
        Throw New NotSupportedException("ToolbarStream.PublishForm")
    End Function
End Class
