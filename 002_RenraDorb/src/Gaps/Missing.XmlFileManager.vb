' XmlFileManager's helpers that no file of any part holds under any name: each throws NotSupportedException naming itself.

Partial Public Class XmlFileManager
    Private ReadOnly Property FileNames As Object()
        Get
            Throw New NotSupportedException("XmlFileManager.FileNames")
        End Get
    End Property

    Private Function ReadSetData(ByVal prefix As String, ByVal layerName As String, ByVal number As Integer) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("XmlFileManager.ReadSetData")
    End Function

    Private Function ReadSetData(ByVal prefix As String, ByVal layerName As String, ByVal subNumbers As Boolean, ByVal number As String) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("XmlFileManager.ReadSetData")
    End Function

    Private Function GetNumberList(ByVal prefix As String, ByVal layerName As String, Optional ByVal subNumbers As Boolean = False) As List(Of Object)
        Throw New NotSupportedException("XmlFileManager.GetNumberList")
    End Function

    Private Sub ToggleStream(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("XmlFileManager.ToggleStream")
    End Sub
End Class
