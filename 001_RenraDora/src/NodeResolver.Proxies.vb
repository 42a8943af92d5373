' Proxies: one-line members standing for the framework or host member their call sites imply (here one that hands back NodeResolver's private record type).

Partial Public Class NodeResolver
    Private NotInheritable Class EmulatorDesigner
        Friend Shared Function ReduceProject() As List(Of TemplateQueue)
            Return New List(Of TemplateQueue)()
        End Function
    End Class
End Class
