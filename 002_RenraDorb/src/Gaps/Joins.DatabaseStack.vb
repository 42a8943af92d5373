' DatabaseStack's members under the names the files call them by.
Imports Teigha.DatabaseServices

Partial Module DatabaseStack
    ''' <summary>Whether the drawing is ready for the commands (IsActive, read under this name).</summary>
    Public Function NavigateReference() As Boolean
        Return IsActive
    End Function

    Public Function CloseToolbox(ByVal vertices As List(Of ConfigStream), ByVal layerName As String, ByVal constantWidth As Integer, ByVal close As Boolean) As ObjectId
        Return DrawPolyline(vertices, layerName, constantWidth, close)
    End Function
End Module
