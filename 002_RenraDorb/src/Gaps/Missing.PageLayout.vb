' PageLayout's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.
Imports Teigha.DatabaseServices

Partial Friend Class PageLayout
    Friend Shared ReadOnly pathHeader As String

    ''' <summary>AssemblySet's and ToolboxEditor's spelling of DatabaseStack's vertex reader, which no file holds.</summary>
    Friend Shared Function NavigateCondition(ByVal id As Object, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of AspectContext)
        Throw New NotSupportedException("PageLayout.NavigateCondition")
    End Function

    Friend Shared Function SearchServer(ByVal points As List(Of AspectContext), ByVal layerName As String, ByVal constantWidth As Integer, ByVal close As Boolean) As ObjectId
        Throw New NotSupportedException("PageLayout.SearchServer")
    End Function
End Class

' MenuItemQueue's data-path check, which no file of any part holds.
Partial Friend Class PageLayout
    Friend Shared Function CheckDataPath() As Boolean
        Throw New NotSupportedException("PageLayout.CheckDataPath")
    End Function

    Friend Shared ReadOnly Property DataPath As String
        Get
            Throw New NotSupportedException("PageLayout.DataPath")
        End Get
    End Property
End Class
