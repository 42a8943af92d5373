' The host stand-in keeps one active document per API assembly, so tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A form's control, read through the property its designer declares for it.</summary>
Friend Module FormControls
    Friend Function Control(Of T)(form As System.Windows.Forms.Form, name As String) As T
        Return CType(form.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(form), T)
    End Function
End Module
