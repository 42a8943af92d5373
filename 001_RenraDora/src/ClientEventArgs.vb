' The helper objects ContextDictionary.fe, .ff and .fh: like Directory, ConfigQueue and BookmarkContext (NodeManager.vb), each member hands the call on to the module that holds it.
Imports System.Collections.Generic

''' <summary>ContextDictionary.fe: the licence check (ClientFactory), the registration window, the outline and text helpers of FormInvoker.</summary>

Public Class ClientEventArgs

    Public Function ReduceProject() As Boolean
        Return ClientFactory.ReduceProject()
    End Function

    Public Function aan() As System.Windows.Forms.Form
        Return New ViewCollection()
    End Function

    Public Function aao() As Integer
        Throw New NotSupportedException("ClientEventArgs.aao: its body is in no file of this part")
    End Function

    Public Function aap(ByVal points As List(Of AssemblyScope)) As Double
        Return FormInvoker.abf(points)
    End Function

    Public Function aaq(ByVal text As String) As Double
        Return FormInvoker.abh(text)
    End Function

    Public Function ReduceProject(ByVal text As String) As Integer
        Return FormInvoker.ReduceProject(text)
    End Function

    Public Function ReduceProject(ByVal text As String, ByVal part As String) As Integer
        Return Strings.InStr(text, part)
    End Function

    Public Function OrderBookmark(ByVal text As String, ByVal part As String) As Integer
        Return Strings.InStrRev(text, part)
    End Function

    Public Function OrderBookmark(ByVal points As List(Of AssemblyScope), ByVal point As AssemblyScope) As Integer
        Return points.IndexOf(point)
    End Function

    Public Function ReduceProject(ByVal polygon() As AssemblyScope, ByVal x As Double, ByVal y As Double) As Boolean
        Return FormInvoker.ReduceProject(polygon, x, y)
    End Function

    Public Function ReduceProject(ByVal outline As List(Of AssemblyScope), ByVal point As AssemblyScope) As Boolean
        Return FormInvoker.ReduceProject(outline, point)
    End Function

    Public Function ReduceProject(ByVal target As AssemblyScope, ByVal points As List(Of AssemblyScope)) As Integer
        Return FormInvoker.ReduceProject(target, points)
    End Function

    Public Function ReduceProject(ByRef points As List(Of AssemblyScope), ByVal startIndex As Integer) As List(Of AssemblyScope)
        Return FormInvoker.ReduceProject(points, startIndex)
    End Function

    Public Function ReduceProject(ByRef outlines As List(Of StubTable), ByVal mode As Integer) As List(Of StubTable)
        Return FormInvoker.ReduceProject(outlines, mode)
    End Function

    Public Function ReduceProject(ByRef outlines As List(Of StubTable), ByRef depth As Long) As List(Of StubTable)
        Return FormInvoker.ReduceProject(outlines, depth)
    End Function

    Public Function ReduceProject(ByVal outlines As List(Of StubTable)) As Double
        Return FormInvoker.ReduceProject(outlines)
    End Function

    Public Function ReduceProject(ByVal outlines() As StubTable) As Double
        Return FormInvoker.ReduceProject(outlines.ToList())
    End Function

    Public Sub ReduceProject(ByRef values() As Double, ByRef points() As AssemblyScope, ByVal low As Long, ByVal high As Long)
        FormInvoker.ReduceProject(values, points, low, high)
    End Sub

    Public Function ReduceProject(ByVal points As List(Of AssemblyScope)) As Integer
        Throw New NotSupportedException("ClientEventArgs.ReduceProject(points): its body is in no file of this part")
    End Function

    Public Function ReduceProject(ByVal points As List(Of AssemblyScope), ByVal number As Long) As Boolean
        Throw New NotSupportedException("ClientEventArgs.ReduceProject(points, number): its body is in no file of this part")
    End Function

    Public Function ReduceProject(ByVal points As List(Of AssemblyScope), ByVal level As Integer, ByVal flag As Boolean, ByVal start As Integer, ByVal byText As Boolean) As Integer
        Throw New NotSupportedException("ClientEventArgs.ReduceProject(points, level, ...): its body is in no file of this part")
    End Function

    Public Function ReduceProject(ByVal first As AssemblyScope, ByVal second As AssemblyScope, ByVal points As List(Of AssemblyScope), ByVal name As String) As Boolean
        Throw New NotSupportedException("ClientEventArgs.ReduceProject(first, second, points, name): its body is in no file of this part")
    End Function

    Public Sub ReduceProject(ByVal lengths As List(Of Double), ByRef points() As AssemblyScope, ByRef values() As Double, ByVal stepSize As Double, ByVal point As AssemblyScope, ByVal line As AssemblyScope)
        Throw New NotSupportedException("ClientEventArgs.ReduceProject(lengths, points, ...): its body is in no file of this part")
    End Sub

    ' The other build's names for the same members (FreeView for ReduceProject, DetachTreeNode for OrderBookmark).

    Public Function FreeView() As Boolean
        Return ReduceProject()
    End Function

    Public Function FreeView(ByVal text As String) As Integer
        Return ReduceProject(text)
    End Function

    Public Function FreeView(ByVal text As String, ByVal part As String) As Integer
        Return ReduceProject(text, part)
    End Function

    Public Function FreeView(ByVal outline As List(Of AssemblyScope), ByVal point As AssemblyScope) As Boolean
        Return ReduceProject(outline, point)
    End Function

    Public Function FreeView(ByVal target As AssemblyScope, ByVal points As List(Of AssemblyScope)) As Integer
        Return ReduceProject(target, points)
    End Function

    Public Function FreeView(ByRef points As List(Of AssemblyScope), ByVal startIndex As Integer) As List(Of AssemblyScope)
        Return ReduceProject(points, startIndex)
    End Function

    Public Function FreeView(ByRef outlines As List(Of StubTable), ByVal mode As Integer) As List(Of StubTable)
        Return ReduceProject(outlines, mode)
    End Function

    Public Function FreeView(ByRef outlines As List(Of StubTable), ByRef depth As Long) As List(Of StubTable)
        Return ReduceProject(outlines, depth)
    End Function

    Public Function FreeView(ByVal outlines() As StubTable) As Double
        Return ReduceProject(outlines)
    End Function

    Public Function FreeView(ByVal first As AssemblyScope, ByVal second As AssemblyScope, ByVal points As List(Of AssemblyScope), ByVal name As String) As Boolean
        Return ReduceProject(first, second, points, name)
    End Function

    Public Function DetachTreeNode(ByVal points As List(Of AssemblyScope), ByVal point As AssemblyScope) As Integer
        Return OrderBookmark(points, point)
    End Function

End Class
