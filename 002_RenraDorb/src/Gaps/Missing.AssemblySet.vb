' AssemblySet's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module AssemblySet
    Public Sub Refresh()
        Throw New NotSupportedException("AssemblySet.Refresh")
    End Sub
End Module

Partial Module AssemblySet
    Public Sub EnableControl()
        Throw New NotSupportedException("AssemblySet.EnableControl")
    End Sub

    Public Sub NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal dialog As LineInfo)
        Throw New NotSupportedException("AssemblySet.NavigateReference")
    End Sub

    Public Sub acb()
        Throw New NotSupportedException("AssemblySet.acb")
    End Sub
End Module

Partial Module AssemblySet
    Public Sub NavigateCondition(ByVal pt As AspectContext, ByRef points As List(Of AspectContext), ByVal flag As Boolean)
        Throw New NotSupportedException("AssemblySet.NavigateCondition")
    End Sub

    Public Sub SearchServer(ByRef points As List(Of AspectContext), ByVal flag As Boolean)
        Throw New NotSupportedException("AssemblySet.SearchServer")
    End Sub

    Private Function NavigateCondition(ByVal others As List(Of FunctionSet), ByVal fset As FunctionSet) As List(Of FunctionSet)
        Throw New NotSupportedException("AssemblySet.NavigateCondition")
    End Function

    Private Function NavigateCondition(ByVal cur As Object, ByVal nxt As Object, ByVal kind As Integer, ByVal values As Object, ByVal refLines As List(Of ReferenceDictionary), ByVal modeName As String, ByVal opts As MethodQueue) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("AssemblySet.NavigateCondition")
    End Function
End Module

Partial Friend Class FormFactory
    Friend Shared Function NavigateCondition(ByVal funcSets As List(Of FunctionSet), ByVal item As Object) As List(Of FunctionSet)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Function

    Friend Shared Function NavigateCondition(ByVal points As List(Of AspectContext)) As Integer
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Function

    Friend Shared Sub NavigateCondition(ByVal item As AspectContext)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Sub

    Friend Shared Function NavigateCondition() As List(Of FunctionSet)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Function

    Friend Shared Sub NavigateCondition(ByVal points As List(Of AspectContext), ByVal tag As String, ByVal mode As Long)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Sub

    Friend Shared Function SearchServer(ByVal points As List(Of AspectContext), ByVal item As AspectContext) As Long
        Throw New NotSupportedException("FormFactory.SearchServer")
    End Function

    Friend Shared Sub SearchServer(ByVal points As List(Of AspectContext), ByVal number As Long, ByVal mode As Integer)
        Throw New NotSupportedException("FormFactory.SearchServer")
    End Sub
End Class

Partial Friend Class ToolbarTable
    Friend Shared Function NavigateCondition(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal points As List(Of AspectContext)) As List(Of FunctionSet)
        Throw New NotSupportedException("ToolbarTable.NavigateCondition")
    End Function
End Class

Partial Friend Class ProcessHelper
    Friend Shared Sub NavigateCondition(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal startNumber As Integer, ByVal points As List(Of AspectContext), ByVal refLines As List(Of ReferenceDictionary), ByVal text As String)
        Throw New NotSupportedException("ProcessHelper.NavigateCondition")
    End Sub
End Class

Partial Friend Class MenuSettings
    Friend Shared Function NavigateCondition(ByVal pos As Object, ByVal points As Object, ByRef foundId As Teigha.DatabaseServices.ObjectId, ByRef foundText As String, ByVal flag As Object) As Integer
        Throw New NotSupportedException("MenuSettings.NavigateCondition")
    End Function
End Class

Partial Friend Class ProcessLoader
    Friend Shared Sub NavigateCondition(ByVal sets As Object, ByVal stage As Object, ByVal text As String, ByVal opts As MethodQueue)
        Throw New NotSupportedException("ProcessLoader.NavigateCondition")
    End Sub

    Friend Shared Sub NavigateCondition(ByVal ids As Object, ByVal points As Object, ByVal count As Object)
        Throw New NotSupportedException("ProcessLoader.NavigateCondition")
    End Sub

    Friend Shared Sub NavigateCondition(ByVal sets As Object, ByVal opts As MethodQueue)
        Throw New NotSupportedException("ProcessLoader.NavigateCondition")
    End Sub
End Class

Partial Friend Class Config
    Friend Shared Sub SearchServer(ByVal minPt As Object, ByVal maxPt As Object, ByVal px As Double, ByVal py As Double)
        Throw New NotSupportedException("Config.SearchServer")
    End Sub
End Class

Partial Friend Class DriveCollection
    Friend Shared Sub NavigateCondition(ByVal right As Double, ByVal left As Double, ByVal top As Double, ByVal bottom As Double)
        Throw New NotSupportedException("DriveCollection.NavigateCondition")
    End Sub
End Class

Partial Module MenuItemConverter
    Friend Sub acq(ByVal textStyle As String)
        Throw New NotSupportedException("MenuItemConverter.acq")
    End Sub
End Module

Partial Module ActivatorSet
    Friend Sub NavigateCondition()
        Throw New NotSupportedException("ActivatorSet.NavigateCondition")
    End Sub
End Module
