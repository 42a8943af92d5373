' PluginInfo's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Friend Class PluginInfo
    ''' <summary>The export's XML template, held by no file of the part.</summary>
    Friend Shared Function NavigateReference() As String
        Throw New NotSupportedException("PluginInfo.NavigateReference")
    End Function
End Class
