Public Class Directory

  Public Function ReduceProject(ByVal a As Double, ByVal b As Double, ByVal c As Integer) As Double
    Return ContextHelper.ReduceProject(a, b, c)
  End Function


  Public Function OrderBookmark(ByVal a As Double, ByVal b As Double, ByVal c As Integer) As Double
    Return ContextHelper.OrderBookmark(a, b, c)
  End Function


  Public Function UnregisterProject(ByVal a As Double, ByVal b As Double, ByVal c As Integer) As Double
    Return ContextHelper.UnregisterProject(a, b, c)
  End Function


  Public Function DisposeAspect(ByVal a As Double, ByVal b As Double, ByVal c As Integer) As Double
    Return ContextHelper.DisposeAspect(a, b, c)
  End Function

End Class


Public Class ConfigQueue


  Public Function ReduceProject(ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal d As Double, ByVal e As Double, ByVal f As Double) As Double
    Return ToolbarEventArgs.ReduceProject(a, b, c, d, e, f)
  End Function


  Public Function OrderBookmark(ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal d As Double) As Double
    Return ToolbarEventArgs.OrderBookmark(a, b, c, d)
  End Function


  Public Sub ReduceProject(ByRef a As MenuSet(), ByVal b As MenuSet)
    ToolbarEventArgs.ReduceProject(a, b)
  End Sub


  Public Sub ReduceProject(ByRef a As BuilderStack(), ByVal b As Integer)
    ToolbarEventArgs.ReduceProject(a, b)
  End Sub


  Public Sub ReduceProject(ByRef a As BuilderStack())
    ToolbarEventArgs.ReduceProject(a)
  End Sub


  Public Sub ReduceProject(ByRef a As String(,), ByVal b As MenuSet, ByVal c As String, ByVal d As Integer, ByVal e As String)
    ToolbarEventArgs.ReduceProject(a, b, c, d, e)
  End Sub

End Class


Public Class BookmarkContext

  Public Sub ReduceProject(ByRef a As Long, ByRef arr_orig As OptionsOptions(), ByVal b As String, ByVal c As Integer)
    AssemblyContext.ReduceProject(a, arr_orig, b, c)
  End Sub


  Public Function ReduceProject(ByVal a As System.Collections.Generic.List(Of MethodProvider), ByVal b As Double, ByVal c As Double, ByVal d As Double, ByVal e As Double) As MethodProvider
    Return AssemblyContext.ReduceProject(a, b, c, d, e)
  End Function


  Public Sub ReduceProject(ByRef a As ClientSettings(), ByVal b As Integer, ByRef c As String(,), ByRef d As Object, ByVal e As BuilderStack(), ByVal f As System.Collections.Generic.List(Of MethodProvider), ByVal g As Integer)
    AssemblyContext.ReduceProject(a, b, c, d, e, f, g)
  End Sub


  Public Sub ReduceProject(ByRef a As ClientSettings(), ByVal b As Integer, ByRef c As String(,), ByRef d As Object, ByVal e As System.Collections.Generic.List(Of MethodProvider), ByVal f As Integer)
    AssemblyContext.ReduceProject(a, b, c, d, e, f)
  End Sub


  Public Sub ReduceProject(ByVal a As String(,), ByRef b As Object())
    AssemblyContext.ReduceProject(a, b)
  End Sub


  Public Sub OrderBookmark(ByVal a As String(,), ByRef arg As Object())
    AssemblyContext.OrderBookmark(a, arg)
  End Sub


  Public Sub UnregisterProject(ByVal a As String(,), ByRef arg As Object())
    AssemblyContext.UnregisterProject(a, arg)
  End Sub


  Public Sub DisposeAspect(ByVal a As String(,), ByRef arg As Object())
    AssemblyContext.DisposeAspect(a, arg)
  End Sub

End Class
