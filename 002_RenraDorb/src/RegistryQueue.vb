' RegistryQueue's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Friend Class RegistryQueue
    Friend Shared Function NavigateReference(ByVal first As Boolean, ByVal second As Boolean) As String
        Throw New NotSupportedException("RegistryQueue.NavigateReference")
    End Function

    Friend Shared Function NavigateReference(ByVal text As String) As String
        Throw New NotSupportedException("RegistryQueue.NavigateReference")
    End Function

    Friend Shared Function PublishBuilder(ByVal text As String) As String
        Throw New NotSupportedException("RegistryQueue.PublishBuilder")
    End Function
End Class

Partial Friend Class RegistryQueue
    Friend Shared Function ada(ByVal value As Object) As Object
        Throw New NotSupportedException("RegistryQueue.ada")
    End Function

    Friend Shared Function adb(ByVal value As Object) As Object
        Throw New NotSupportedException("RegistryQueue.adb")
    End Function
End Class
