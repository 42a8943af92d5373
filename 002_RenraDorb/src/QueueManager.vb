' The machine-id and key helpers ConditionContext calls on QueueManager; its twin PartitionAttribute calls the same
' steps on RegistryQueue, where no file of any part holds them either: each throws NotSupportedException naming itself.

Partial Friend Class QueueManager
    Friend Shared Function NavigateCondition(ByVal first As Boolean, ByVal second As Boolean) As String
        Throw New NotSupportedException("QueueManager.NavigateCondition(Boolean, Boolean)")
    End Function

    Friend Shared Function NavigateCondition(ByVal text As Object) As String
        Throw New NotSupportedException("QueueManager.NavigateCondition")
    End Function

    Friend Shared Function adb(ByVal value As Object) As Object
        Throw New NotSupportedException("QueueManager.adb")
    End Function

    Friend Shared Function adc(ByVal value As Object) As Object
        Throw New NotSupportedException("QueueManager.adc")
    End Function

    Friend Shared Function HideTreeNode(ByVal text As String) As String
        Throw New NotSupportedException("QueueManager.HideTreeNode")
    End Function
End Class
