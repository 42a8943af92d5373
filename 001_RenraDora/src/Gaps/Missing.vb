' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module TemplateScope

    Function ReduceProject() As Boolean
        Throw New NotSupportedException("TemplateScope.ReduceProject(): its body is in no file of this part")
    End Function

    Function ReduceProject(ByVal polylineId As ObjectId, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of AssemblyScope)
        Throw New NotSupportedException("TemplateScope.ReduceProject(polylineId, layerName, flag, mode): its body is in no file of this part")
    End Function

End Module

Partial Module ClientFactory

    Private Function aad() As String
        Throw New NotSupportedException("ClientFactory.aad: its body is in no file of this part")
    End Function

End Module

Partial Module TemplateScope

    Sub CloseAll()
        Throw New NotSupportedException("TemplateScope.CloseAll: its body is in no file of this part")
    End Sub

End Module

Partial Module DeploymentSerializer

    Public Sub ReduceProject(ByVal points As List(Of AssemblyScope), ByVal id As ObjectId)
        Throw New NotSupportedException("DeploymentSerializer.ReduceProject(points, id): its body is in no file of this part")
    End Sub

End Module

Partial Class IconTable

    Friend Shared Sub ReduceProject(ByVal form As System.Windows.Forms.Form, ByVal handler As System.Windows.Forms.MethodInvoker)
        Throw New NotSupportedException("IconTable.ReduceProject(form, handler): what it does with the form is in no file of this part")
    End Sub

End Class

Partial Public Class SolutionToken

    Private Function NavigateLine(ByVal text As String, ByVal index As Integer) As List(Of Object)
        Throw New NotSupportedException("SolutionToken.NavigateLine(text, index): its body is in no file of this part")
    End Function

    Private Sub DetachPage(ByVal o As Object, ByVal x As EventArgs)
        Throw New NotSupportedException("SolutionToken.DetachPage: the TypeParcel handler is in no file of this part")
    End Sub

End Class

Partial Public Class SelectionDesigner

    Private Sub DeployConfig(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("SelectionDesigner.DeployConfig: the btnGetCoordLocal handler is in no file of this part")
    End Sub

    Private Sub ViewGroup(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("SelectionDesigner.ViewGroup: the btnInsert handler is in no file of this part")
    End Sub

    Private Sub Format(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("SelectionDesigner.Format: the txtZonePlkv handler is in no file of this part")
    End Sub

End Class

Partial Public Class Stub

    Private Sub EditCommand(ByRef hasError As Boolean)
        Throw New NotSupportedException("Stub.EditCommand(hasError): its body is in no file of this part")
    End Sub

End Class

Partial Module TextFileSet

    Public Function ReduceProject(ByVal first As Boolean, ByVal second As Boolean) As String
        Throw New NotSupportedException("TextFileSet.ReduceProject(first, second): its body is in no file of this part")
    End Function

End Module

Partial Module EditorHelper

    Public Sub OrderBookmark(ByRef minBound As Double(), ByRef maxBound As Double(), ByVal x As Double, ByVal y As Double)
        Throw New NotSupportedException("EditorHelper.OrderBookmark(minBound, maxBound, x, y): its body is in no file of this part")
    End Sub

End Module

Partial Module ActionCollection

    Public Sub OrderBookmark(ByVal stubs As List(Of StubTable), ByVal token As SolutionToken)
        Throw New NotSupportedException("ActionCollection.OrderBookmark(stubs, token): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByVal count As Integer, ByVal number As Long, ByVal label As String, ByVal token As SolutionToken)
        Throw New NotSupportedException("ActionCollection.ReduceProject(count, number, label, token): its body is in no file of this part")
    End Sub

End Module

Partial Module ToolbarEventArgs

    Public Sub ReduceProject(ByRef a As MenuSet(), ByVal b As MenuSet)
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(MenuSet(), MenuSet): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByRef a As BuilderStack(), ByVal b As Integer)
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(BuilderStack(), Integer): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByRef a As BuilderStack())
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(BuilderStack()): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByRef a As String(,), ByVal b As MenuSet, ByVal c As String, ByVal d As Integer, ByVal e As String)
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(String(,), MenuSet, ...): its body is in no file of this part")
    End Sub

End Module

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

Partial Module ContextDictionary

    Public Sub ReduceProject(ByVal vertex As AssemblyScope, ByRef points As List(Of AssemblyScope), ByVal flag As Boolean)
        Throw New NotSupportedException("ContextDictionary.ReduceProject(vertex, points, flag): its body is in no file of this part")
    End Sub

    Public Sub OrderBookmark(ByRef points As List(Of AssemblyScope), ByVal flag As Boolean)
        Throw New NotSupportedException("ContextDictionary.OrderBookmark(points, flag): its body is in no file of this part")
    End Sub

    Public Function ReduceProject(ByVal startPoint As AssemblyScope, ByVal endPoint As AssemblyScope, ByVal pointMode As Integer, ByVal data As Object, ByVal lineItems As List(Of MethodProvider), ByVal layerName As String, ByVal token As SolutionToken) As ObjectId
        Throw New NotSupportedException("ContextDictionary.ReduceProject(startPoint, endPoint, ...): its body is in no file of this part")
    End Function

    Public Function ReduceProject(ByVal items As List(Of MenuItemSerializer), ByVal item As MenuItemSerializer) As MenuItemSerializer
        Throw New NotSupportedException("ContextDictionary.ReduceProject(items, item): its body is in no file of this part")
    End Function

End Module

Partial Module RegistryFactory

    Friend Function ReduceProject(ByVal items As List(Of MenuItemSerializer), ByVal table As StubTable) As List(Of MenuItemSerializer)
        Throw New NotSupportedException("RegistryFactory.ReduceProject(items, table): its body is in no file of this part")
    End Function

    Friend Function ReduceProject(ByVal items As List(Of MenuItemSerializer), ByVal vertex As AssemblyScope) As List(Of MenuItemSerializer)
        Throw New NotSupportedException("RegistryFactory.ReduceProject(items, vertex): its body is in no file of this part")
    End Function

    Friend Function ReduceProject(ByVal points As List(Of AssemblyScope)) As Integer
        Throw New NotSupportedException("RegistryFactory.ReduceProject(points): its body is in no file of this part")
    End Function

End Module

Partial Module FormInvoker

    Public Function ReduceProject(ByVal points As List(Of AssemblyScope), ByVal number As Long) As Boolean
        Throw New NotSupportedException("FormInvoker.ReduceProject(points, number): its body is in no file of this part")
    End Function

    Public Function ReduceProject(ByVal points As List(Of AssemblyScope), ByVal number As Long, ByVal level As Integer) As Boolean
        Throw New NotSupportedException("FormInvoker.ReduceProject(points, number, level): its body is in no file of this part")
    End Function

End Module

Partial Module RegistryFactory

    Friend Function ReduceProject(ByVal name As String, ByVal setting As Object) As List(Of Object)
        Throw New NotSupportedException("RegistryFactory.ReduceProject(name, setting): its body is in no file of this part")
    End Function

    Friend Function ReduceProject(ByVal name As String, ByVal rooms As List(Of StubTable), ByVal search As String) As List(Of StubTable)
        Throw New NotSupportedException("RegistryFactory.ReduceProject(name, rooms, search): its body is in no file of this part")
    End Function

    Friend Function OrderBookmark(ByVal name As String, ByVal rooms As List(Of StubTable), ByVal search As Integer) As List(Of StubTable)
        Throw New NotSupportedException("RegistryFactory.OrderBookmark(name, rooms, search): its body is in no file of this part")
    End Function

    Friend Function ReduceProject(ByVal segment As AssemblyScope, ByVal nextSegment As AssemblyScope, ByVal drawMode As Integer, ByVal values As List(Of Object), ByVal methods As List(Of MethodProvider), ByVal modeText As String) As ObjectId
        Throw New NotSupportedException("RegistryFactory.ReduceProject(segment, nextSegment, ...): its body is in no file of this part")
    End Function

End Module

Partial Module QueueScope

    Public Function ReduceProject(ByRef coords As Double(), ByRef points As List(Of AssemblyScope), ByRef foundId As ObjectId, ByRef foundText As String, ByVal mode As Integer) As Boolean
        Throw New NotSupportedException("QueueScope.ReduceProject(coords, points, ...): its body is in no file of this part")
    End Function

End Module

Partial Module EditorHelper

    Public Function ReduceProject(ByVal blockName As String, ByVal x As Double, ByVal y As Double, ByVal scale As Double, ByVal angle As Double, ByVal data As String, ByRef scopes As List(Of AssemblyScope), ByVal info As String, ByVal target As String, ByVal firstValue As String, ByVal secondValue As String, ByVal flag As Boolean, ByVal layer As String, ByVal mode As Integer, ByVal firstText As String, ByVal secondText As String) As ObjectId
        Throw New NotSupportedException("EditorHelper.ReduceProject(blockName, x, y, ...): its body is in no file of this part")
    End Function

End Module

Partial Module ViewQueue

    Private Function ReduceProject(ByVal ids As List(Of ObjectId)) As List(Of ObjectId)
        Throw New NotSupportedException("ViewQueue.ReduceProject(ids): its body is in no file of this part")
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
