' WindowInfo's members that it and ClientOptions call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Friend Class WindowInfo
    Private ReadOnly Property TitleLayers As Object()
        Get
            Throw New NotSupportedException("WindowInfo.TitleLayers")
        End Get
    End Property

    Private Function AddLayer(ByVal layerName As String) As Boolean
        Throw New NotSupportedException("WindowInfo.AddLayer")
    End Function

    Private Function GetSheetRegion() As System.Windows.Rect
        Throw New NotSupportedException("WindowInfo.GetSheetRegion")
    End Function

    Friend Function DisposeEmulator() As Object
        Throw New NotSupportedException("WindowInfo.DisposeEmulator")
    End Function

    Friend Function CopyResource() As Object
        Throw New NotSupportedException("WindowInfo.CopyResource")
    End Function
End Class
