' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Class IconTable

    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal handler As EventHandler)
        AddHandler form.Load, handler
    End Sub

End Class
