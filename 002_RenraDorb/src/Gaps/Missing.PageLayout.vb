' PageLayout's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Friend Class PageLayout
    Friend Shared ReadOnly pathHeader As String

    ''' <summary>AssemblySet's and ToolboxEditor's spelling of DatabaseStack's vertex reader, which no file holds.</summary>
    Friend Shared Function NavigateCondition(ByVal id As Object, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of AspectContext)
        Throw New NotSupportedException("PageLayout.NavigateCondition")
    End Function
End Class
