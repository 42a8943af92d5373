' Builder's helper objects fh and ff, which hand on to the modules of this version that have their shape, and the members that other files call and none declares (SymbolInvoker.Finish, DialogList.aad, frmInsertPoint's handlers); those with no counterpart throw NotSupportedException naming themselves.

''' <summary>Builder.fh: the angle and list helpers of GroupStack.</summary>
Public Class Bitmap
    Public Function aar(ByVal o As Double, ByVal x As Double, ByVal y As Double, ByVal z As Double) As Decimal
        Return GroupStack.ReduceProject(o, x, y, z)
    End Function

    Public Function ReduceProject(ByVal o As Double, ByVal x As Double, ByVal y As Double, ByVal z As Double) As Double
        Return GroupStack.abb(o, x, y, z)
    End Function

    Public Function ReduceProject(ByVal o As Double, ByVal x As Integer) As String
        Return GroupStack.ReduceProject(o, x)
    End Function

    Public Function ReduceProject(ByRef o As Double(), ByVal x As Integer, ByVal y As Double) As Integer
        Return GroupStack.ReduceProject(o, x, y)
    End Function

    Public Function ReduceProject(ByRef o As List(Of FormSerializer), ByVal x As Integer, ByVal y As Double) As Integer
        Return GroupStack.ReduceProject(o, x, y)
    End Function

    Public Sub ReduceProject(ByRef o As List(Of FormSerializer), ByVal x As Integer, ByVal y As Integer)
        GroupStack.ReduceProject(o, x, y)
    End Sub

    Public Sub OrderBookmark(ByRef o As List(Of FormSerializer), ByVal x As Integer, ByVal y As Integer)
        GroupStack.OrderBookmark(o, x, y)
    End Sub
End Class

''' <summary>
''' Builder.ff: the path helpers of TemplateDesigner, whose two String functions are its twins' (004's
''' ClassFuncOpen hands its one call on to AspectDesigner, TemplateDesigner's twin, the same way).
''' </summary>
Partial Public Class EditorEditor
    Public Function ReduceProject(ByVal value As String) As String
        Return TemplateDesigner.ReduceProject(value)
    End Function

    Public Function ReduceProject(ByVal value As String, ByVal mode As Integer) As String
        Return TemplateDesigner.ReduceProject(value, mode)
    End Function
End Class

Partial Module SymbolInvoker
    ''' <summary>Closes the progress window, if one is open.</summary>
    Public Sub Finish()
        If currentContext IsNot Nothing Then
            ImageManager.ReduceProject(currentContext)
            currentContext = Nothing
        End If
    End Sub
End Module

Partial Module DialogList
    Private Function aad() As String
        Throw New NotSupportedException("DialogList.aad: the machine key is not in the project")
    End Function
End Module

Partial Public Class frmInsertPoint
    Private Sub DeployConfig(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("Rumb_Insert_Point: btnGetCoordLocal")
    End Sub

    Private Sub ViewGroup(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("Rumb_Insert_Point: btnInsert")
    End Sub

    Private Sub Format(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("Rumb_Insert_Point: txtZonePlkv")
    End Sub
End Class
