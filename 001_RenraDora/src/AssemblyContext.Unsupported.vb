' AssemblyContext members whose body no file of the part holds: each throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module AssemblyContext

    Public Sub ReduceProject(ByRef a As Long, ByRef arr_orig As OptionsOptions(), ByVal b As String, ByVal c As Integer)
        Throw New NotSupportedException("AssemblyContext.ReduceProject(a, arr_orig, b, c): its body is in no file of this part")
    End Sub

    Public Function ReduceProject(ByVal a As System.Collections.Generic.List(Of MethodProvider), ByVal b As Double, ByVal c As Double, ByVal d As Double, ByVal e As Double) As MethodProvider
        Throw New NotSupportedException("AssemblyContext.ReduceProject(list, b, c, d, e): its body is in no file of this part")
    End Function

    Public Sub ReduceProject(ByRef a As ClientSettings(), ByVal b As Integer, ByRef c As String(,), ByRef d As Object, ByVal e As BuilderStack(), ByVal f As System.Collections.Generic.List(Of MethodProvider), ByVal g As Integer)
        Throw New NotSupportedException("AssemblyContext.ReduceProject(a, ..., g): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByRef a As ClientSettings(), ByVal b As Integer, ByRef c As String(,), ByRef d As Object, ByVal e As System.Collections.Generic.List(Of MethodProvider), ByVal f As Integer)
        Throw New NotSupportedException("AssemblyContext.ReduceProject(a, ..., f): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByVal a As String(,), ByRef b As Object())
        Throw New NotSupportedException("AssemblyContext.ReduceProject(String(,), Object()): its body is in no file of this part")
    End Sub

    Public Sub OrderBookmark(ByVal a As String(,), ByRef arg As Object())
        Throw New NotSupportedException("AssemblyContext.OrderBookmark: its body is in no file of this part")
    End Sub

    Public Sub UnregisterProject(ByVal a As String(,), ByRef arg As Object())
        Throw New NotSupportedException("AssemblyContext.UnregisterProject: its body is in no file of this part")
    End Sub

    Public Sub DisposeAspect(ByVal a As String(,), ByRef arg As Object())
        Throw New NotSupportedException("AssemblyContext.DisposeAspect: its body is in no file of this part")
    End Sub

End Module
