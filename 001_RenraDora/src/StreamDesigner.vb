' Proxies PartitionDesigner's code calls with its own nested type, so they join with it.

Partial Class StreamDesigner
    Friend Shared Function FreeView() As List(Of PartitionDesigner.PluginLoader)
        Return New List(Of PartitionDesigner.PluginLoader)()
    End Function
End Class
