' Members the part's instance wrappers hand on to (ComponentCollection to VectorContext, NodeProvider to WindowEditor, ResourceStream to PackageService, PdmsStyle to QueueSite), which no file of any part holds: each throws NotSupportedException naming itself. WindowEditor's scalar members are StubSerializer's under another name.

Partial Module VectorContext
    Friend Sub NavigateCondition(ByRef Position As Long, ByRef Values() As ServerSite, ByVal fName As String, ByVal Count As Integer)
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Sub

    Friend Function NavigateCondition(ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal x As Double, ByVal y As Double, ByVal W As Double, ByVal h As Double) As ReferenceDictionary
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Function

    Friend Sub NavigateCondition(ByRef Values() As ReferenceSet, ByVal vCount As Integer, ByRef Headers(,) As String, ByRef Param As Object, ByVal aColShown() As EditorLayout, ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal majorOrder As Integer)
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Sub

    Friend Sub NavigateCondition(ByRef Values() As ReferenceSet, ByVal vCount As Integer, ByRef Headers(,) As String, ByRef Param As Object, ByVal arr As System.Collections.Generic.List(Of ReferenceDictionary), ByVal majorOrder As Integer)
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Sub

    Friend Sub NavigateCondition(ByVal CompSource(,) As String, ByRef FirstValue() As Object)
        Throw New NotSupportedException("VectorContext.NavigateCondition")
    End Sub

    Friend Sub SearchServer(ByVal CompSource(,) As String, ByRef FirstValue() As Object)
        Throw New NotSupportedException("VectorContext.SearchServer")
    End Sub

    Friend Sub HideTreeNode(ByVal CompSource(,) As String, ByRef FirstValue() As Object)
        Throw New NotSupportedException("VectorContext.HideTreeNode")
    End Sub

    Friend Sub PublishConnection(ByVal CompSource(,) As String, ByRef FirstValue() As Object)
        Throw New NotSupportedException("VectorContext.PublishConnection")
    End Sub
End Module


Partial Module PackageService
    Friend Sub AddItem(ByRef len As Long, ByRef buf() As PartitionContext, ByVal database_type As String, ByVal id As Integer)
        Throw New NotSupportedException("PackageService.AddItem")
    End Sub

    Friend Function BaseMap(ByVal _list As List(Of MenuItemDictionary), ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double) As MenuItemDictionary
        Throw New NotSupportedException("PackageService.BaseMap")
    End Function

    Friend Sub AddItem(ByRef records() As NetworkDictionary, ByVal countMO As Integer, ByRef fields(,) As String, ByRef pars As Object, _
                        ByVal appointmentsName() As PluginList, ByVal TABLE_SectionIN As List(Of MenuItemDictionary), ByVal num_appointments As Integer)
        Throw New NotSupportedException("PackageService.AddItem")
    End Sub

    Friend Sub AddItem(ByRef records() As NetworkDictionary, ByVal countMO As Integer, ByRef fields(,) As String, ByRef pars As Object, _
                        ByVal TABLE_SectionIN As List(Of MenuItemDictionary), ByVal Row_count As Integer)
        Throw New NotSupportedException("PackageService.AddItem")
    End Sub

    Friend Sub AddItem(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)
        Throw New NotSupportedException("PackageService.AddItem")
    End Sub

    Friend Sub FetchRow(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)
        Throw New NotSupportedException("PackageService.FetchRow")
    End Sub

    Friend Sub SearchItem(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)
        Throw New NotSupportedException("PackageService.SearchItem")
    End Sub

    Friend Sub StoreItem(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)
        Throw New NotSupportedException("PackageService.StoreItem")
    End Sub
End Module

Partial Module QueueSite
    Friend Function CompositeParam(ByVal _DrawingExtmax As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Throw New NotSupportedException("QueueSite.CompositeParam")
    End Function

    Friend Function MovingParam(ByVal DiskCountWid As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Throw New NotSupportedException("QueueSite.MovingParam")
    End Function

    Friend Function BoxPosition(ByVal movingParamVel As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Throw New NotSupportedException("QueueSite.BoxPosition")
    End Function

    Friend Function BoxSize(ByVal compositeParamOffset As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Throw New NotSupportedException("QueueSite.BoxSize")
    End Function
End Module

