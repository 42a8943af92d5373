' Members the other build's callers reach in ComponentInvoker (this build's TemplateScope) under names its file does not declare: each hands the call on.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ComponentInvoker

    ''' <summary>Same shape as TemplateScope.ReduceProject(), whose body no file holds.</summary>
    Function FreeView() As Boolean
        Return TemplateScope.ReduceProject()
    End Function

    ''' <summary>The vertex reader: TemplateScope.GetVertices(polylineId, layerName, flag, mode).</summary>
    Function FreeView(ByVal polylineId As ObjectId, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of AssemblyScope)
        Return TemplateScope.GetVertices(polylineId, layerName, flag, mode)
    End Function

End Module
