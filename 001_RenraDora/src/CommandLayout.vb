' The helper objects ContextDictionary.fe, .ff and .fh: like Directory, ConfigQueue and BookmarkContext (NodeManager.vb), each member hands the call on to the module that holds it.
Imports System.Collections.Generic

''' <summary>ContextDictionary.fe: the licence check (ClientFactory), the registration window, the outline and text helpers of FormInvoker.</summary>

Public Class CommandLayout

    Public Function ReduceProject(ByRef arr As Double(), ByVal n As Integer, ByVal item As Double) As Integer
        Return DeploymentType.ReduceProject(arr, n, item)
    End Function

    Public Function ReduceProject(ByRef arr As List(Of AssemblyScope), ByVal n As Integer, ByVal item As Double) As Integer
        Return DeploymentType.ReduceProject(arr, n, item)
    End Function

    Public Sub ReduceProject(ByRef VarArray As List(Of AssemblyScope), ByVal i As Integer, ByVal ij As Integer)
        DeploymentType.ReduceProject(VarArray, i, ij)
    End Sub

    Public Sub OrderBookmark(ByRef VarArray As List(Of AssemblyScope), ByVal i As Integer, ByVal ij As Integer)
        DeploymentType.OrderBookmark(VarArray, i, ij)
    End Sub

    Public Function ReduceProject(ByVal dx1 As Double, ByVal dy1 As Double, ByVal dx2 As Double, ByVal dy2 As Double) As Decimal
        Return DeploymentType.ReduceProject(dx1, dy1, dx2, dy2)
    End Function

    Public Function aar(ByVal dx1 As Double, ByVal dy1 As Double, ByVal dx2 As Double, ByVal dy2 As Double) As Double
        Return DeploymentType.abb(dx1, dy1, dx2, dy2)
    End Function

End Class
