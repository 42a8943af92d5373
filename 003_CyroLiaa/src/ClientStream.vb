''' <summary>
''' Forwards every call to ToolboxAttribute with the same arguments. Pcount, the arrays,
''' Polylines_Str and outEnts are ByRef, so values ToolboxAttribute assigns to them reach the
''' caller.
''' </summary>
Public Class ClientStream

    Public Sub ReduceProject(ByRef Pcount As Long, ByRef polyk() As ResourceService, ByVal dxfCod As String, ByVal Layer As Integer)
        ToolboxAttribute.ReduceProject(Pcount, polyk, dxfCod, Layer)
    End Sub

    Public Function ReduceProject(ByVal lineList As List(Of ServerSettings), ByVal X As Double, ByVal Y As Double, ByVal lineType As Double, ByVal vertInd As Double) As ServerSettings
        Return ToolboxAttribute.ReduceProject(lineList, X, Y, lineType, vertInd)
    End Function

    Public Sub ReduceProject(ByRef plineInfoArray() As FileEventArgs, ByVal plineCount As Integer, ByRef Polylines_Str As String(,), ByRef outEnts As Object, ByVal SpXY() As ContextResolver, ByVal lineList As List(Of ServerSettings), ByVal spNum As Integer)
        ToolboxAttribute.ReduceProject(plineInfoArray, plineCount, Polylines_Str, outEnts, SpXY, lineList, spNum)
    End Sub

    Public Sub ReduceProject(ByRef plineInfoArray() As FileEventArgs, ByVal plineCount As Integer, ByRef Polylines_Str As String(,), ByRef outEnts As Object, ByVal lineList As List(Of ServerSettings), ByVal spNum As Integer)
        ToolboxAttribute.ReduceProject(plineInfoArray, plineCount, Polylines_Str, outEnts, lineList, spNum)
    End Sub

    Public Sub ReduceProject(ByVal my_Buf(,) As String, ByRef MyPelObj() As Object)
        ToolboxAttribute.ReduceProject(my_Buf, MyPelObj)
    End Sub

    Public Sub OrderBookmark(ByVal my_Buf(,) As String, ByRef MyPelObj() As Object)
        ToolboxAttribute.OrderBookmark(my_Buf, MyPelObj)
    End Sub

    Public Sub UnregisterProject(ByVal my_Buf(,) As String, ByRef MyPelObj() As Object)
        ToolboxAttribute.UnregisterProject(my_Buf, MyPelObj)
    End Sub

    Public Sub DisposeAspect(ByVal my_Buf(,) As String, ByRef MyPelObj() As Object)
        ToolboxAttribute.DisposeAspect(my_Buf, MyPelObj)
    End Sub

End Class
