' EditorHelper's bounding-box widener, and members whose body no file of the part holds: each of those throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module EditorHelper

    ''' <summary>
    ''' Widens the box minBound..maxBound (x at index 0, y at 1) to take in (x, y). The readable
    ''' twins (part 004, frmContourParcelUpdate and StubProvider) call it with the min and max
    ''' arrays whose bounds they then zoom to.
    ''' </summary>
    Public Sub UpdateBounds(ByRef minBound As Double(), ByRef maxBound As Double(), ByVal x As Double, ByVal y As Double)
        If x < minBound(0) Then minBound(0) = x
        If y < minBound(1) Then minBound(1) = y
        If x > maxBound(0) Then maxBound(0) = x
        If y > maxBound(1) Then maxBound(1) = y
    End Sub

End Module

Partial Module EditorHelper

    Public Function ReduceProject(ByVal blockName As String, ByVal x As Double, ByVal y As Double, ByVal scale As Double, ByVal angle As Double, ByVal data As String, ByRef scopes As List(Of AssemblyScope), ByVal info As String, ByVal target As String, ByVal firstValue As String, ByVal secondValue As String, ByVal flag As Boolean, ByVal layer As String, ByVal mode As Integer, ByVal firstText As String, ByVal secondText As String) As ObjectId
        Throw New NotSupportedException("EditorHelper.ReduceProject(blockName, x, y, ...): its body is in no file of this part")
    End Function

End Module

Partial Module EditorHelper

    Private Function ReduceProject(ByVal ids As List(Of ObjectId)) As List(Of ControlAttribute)
        Throw New NotSupportedException("EditorHelper.ReduceProject(ids): its body is in no file of this part")
    End Function

    Private Function OrderBookmark(ByVal ids As List(Of ObjectId)) As List(Of ControlAttribute)
        Throw New NotSupportedException("EditorHelper.OrderBookmark(ids): its body is in no file of this part")
    End Function

    Private Function ReduceProject(ByVal name As String, ByVal items As List(Of ControlAttribute)) As List(Of Object)
        Throw New NotSupportedException("EditorHelper.ReduceProject(name, items): its body is in no file of this part")
    End Function

    Private Function OrderBookmark(ByVal name As String, ByVal items As List(Of ControlAttribute)) As List(Of Object)
        Throw New NotSupportedException("EditorHelper.OrderBookmark(name, items): its body is in no file of this part")
    End Function

    Private Function UnregisterProject(ByVal name As String, ByVal items As List(Of ControlAttribute)) As List(Of Object)
        Throw New NotSupportedException("EditorHelper.UnregisterProject(name, items): its body is in no file of this part")
    End Function

    Private Function ReduceProject(ByVal name As String, ByVal items As List(Of ControlAttribute), ByVal index As Integer) As List(Of ObjectId)
        Throw New NotSupportedException("EditorHelper.ReduceProject(name, items, index): its body is in no file of this part")
    End Function

    Private Function DisposeAspect(ByVal name As String, ByVal items As List(Of ControlAttribute), ByVal key As String) As List(Of ObjectId)
        Throw New NotSupportedException("EditorHelper.DisposeAspect(name, items, key): its body is in no file of this part")
    End Function

    Private Function UnregisterProject(ByVal name As String, ByVal items As List(Of ControlAttribute), ByVal key As String) As List(Of ObjectId)
        Throw New NotSupportedException("EditorHelper.UnregisterProject(name, items, key): its body is in no file of this part")
    End Function

End Module
