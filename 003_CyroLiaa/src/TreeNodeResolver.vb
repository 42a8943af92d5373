''' <summary>
''' Forwards every call to AssemblySettings. The arrays are passed ByRef, so if AssemblySettings
''' replaces or resizes one, the caller's variable sees the new array.
''' </summary>
Public Class TreeNodeResolver

    Public Function ReduceProject(ByVal KopPkt_E As Double, ByVal KopPkt_N As Double, ByVal Shag As Double, ByVal Dist_T As Double, ByVal Np_T As Double, ByVal num_T As Double) As Double
        Return AssemblySettings.ReduceProject(KopPkt_E, KopPkt_N, Shag, Dist_T, Np_T, num_T)
    End Function

    Public Function OrderBookmark(ByVal X As Double, ByVal Y As Double, ByVal Num_M As Double, ByVal lastNum As Double) As Double
        Return AssemblySettings.OrderBookmark(X, Y, Num_M, lastNum)
    End Function

    Public Sub ReduceProject(ByRef layss() As Memory, ByVal layer As Memory)
        AssemblySettings.ReduceProject(layss, layer)
    End Sub

    Public Sub ReduceProject(ByRef Polyline_Points() As ContextResolver, ByVal pointCount As Integer)
        AssemblySettings.ReduceProject(Polyline_Points, pointCount)
    End Sub

    Public Sub ReduceProject(ByRef Polyline_Points() As ContextResolver)
        AssemblySettings.ReduceProject(Polyline_Points)
    End Sub

    Public Sub ReduceProject(ByRef data(,) As String, ByVal la As Memory, ByVal Nums As String, ByVal Num As Integer, ByVal oldNums As String)
        AssemblySettings.ReduceProject(data, la, Nums, Num, oldNums)
    End Sub
End Class
