' Members the files call that no file of any part declares under any name, and whose work the call sites do not tell: each throws NotSupportedException naming itself.

Partial Module WindowFactory
    Public Function DeleteParameter(ByVal paramName As String, ByVal first As Boolean, ByVal second As Boolean) As Object
        Throw New NotSupportedException("WindowFactory.DeleteParameter")
    End Function
End Module

Partial Module DatabaseStack
    Public Function Prepare() As Boolean
        Throw New NotSupportedException("DatabaseStack.Prepare")
    End Function
End Module

Partial Module DirectoryInvoker
    Public Function Refresh() As Boolean
        Throw New NotSupportedException("DirectoryInvoker.Refresh")
    End Function
End Module

Partial Module AssemblySet
    Public Sub Refresh()
        Throw New NotSupportedException("AssemblySet.Refresh")
    End Sub
End Module

Partial Public Class TemplateResolver
    Private Sub ResolveActivator(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("TemplateResolver.ResolveActivator")
    End Sub

    Private Sub PublishAspect(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("TemplateResolver.PublishAspect")
    End Sub

    Private Sub RebuildStream(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("TemplateResolver.RebuildStream")
    End Sub
End Class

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

Partial Module Directory
    Private Function adc() As String
        Throw New NotSupportedException("Directory.adc")
    End Function
End Module
