' Stand-in additions to the nanoCAD-style host API that part 002 calls and the core lacks (the real host API is not to be had).
#If NANO Then
Namespace HostMgd.ApplicationServices
    Partial Public NotInheritable Class Application
        ''' <summary>Shows a plug-in's form as a modal dialog of the host window.</summary>
        Public Shared Function ShowModalDialog(form As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
            Return form.ShowDialog()
        End Function
    End Class
End Namespace
#End If
