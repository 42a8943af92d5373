' TemplateResolver's members whose body no file of the part holds: each throws NotSupportedException naming itself.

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
