' IconTable's hook for a form's Load handler.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Class IconTable

    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal handler As EventHandler)
        AddHandler form.Load, handler
    End Sub

End Class
