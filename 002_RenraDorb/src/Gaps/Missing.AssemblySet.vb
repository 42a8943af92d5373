' AssemblySet's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module AssemblySet
    Public Sub EnableControl()
        Throw New NotSupportedException("AssemblySet.EnableControl")
    End Sub

    Public Sub NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal dialog As LineInfo)
        Throw New NotSupportedException("AssemblySet.NavigateReference")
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

Partial Module AssemblySet
    Public Sub LoadData()
        Throw New NotSupportedException("AssemblySet.LoadData")
    End Sub
End Module

Partial Module AssemblySet
    Public Sub OrderFile()
        Throw New NotSupportedException("AssemblySet.OrderFile")
    End Sub

    Public Sub ReduceSelection()
        Throw New NotSupportedException("AssemblySet.ReduceSelection")
    End Sub

    Public Function NavigateReference(ByVal groupBy As String) As List(Of MenuItemDictionary)
        Throw New NotSupportedException("AssemblySet.NavigateReference")
    End Function

    Public Sub NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal networkId As Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("AssemblySet.NavigateReference")
    End Sub
End Module

Partial Module AssemblySet
    ' MenuItemQueue's connection record (its first element names the layer).
    Public ReadOnly Property ExConnection As Object
        Get
            Throw New NotSupportedException("AssemblySet.ExConnection")
        End Get
    End Property
End Module

Partial Module AssemblySet
    ' DomainQueue's licence reload after the activation dialog.
    Public Sub OpenContext()
        Throw New NotSupportedException("AssemblySet.OpenContext")
    End Sub
End Module
