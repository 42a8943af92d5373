' RegistryContext's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module RegistryContext
    Friend Function SelectPolyline(ByVal layerName As String, ByVal color As String, ByVal flag As Object, Optional ByVal number As String = "") As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("RegistryContext.SelectPolyline")
    End Function

    Friend Function QueryDataTable(ByVal layerName As String, ByVal color As String, Optional ByVal flag As Boolean = False) As List(Of Object)
        Throw New NotSupportedException("RegistryContext.QueryDataTable")
    End Function
End Module

Partial Module RegistryContext
    Private Sub NavigateReference(ByVal illegibleCount As List(Of OutlineSettings), ByVal networkType As Object, ByVal str As String, ByVal startupValue As Object, ByRef networkCount As Long, ByVal pickedPts As List(Of ConfigStream), ByVal rename As Boolean, ByVal bidirectionalStage As Boolean, ByRef synergyCounter As Object, ByRef emitCounter As Object)
        Throw New NotSupportedException("RegistryContext.NavigateReference")
    End Sub

    Private Function CloseToolbox(ByVal pickedPts As List(Of ConfigStream), ByVal pickedPt As ConfigStream) As Long
        Throw New NotSupportedException("RegistryContext.CloseToolbox")
    End Function

    Private Function CloseToolbox(ByVal layerName As String, ByVal collection As List(Of OutlineSettings), ByVal length As Double) As List(Of OutlineSettings)
        Throw New NotSupportedException("RegistryContext.CloseToolbox")
    End Function

    Private Function NavigateReference(ByVal startPoint As ConfigStream, ByVal endPoint As ConfigStream, ByVal typeExtension As Integer, ByVal network As Object, ByVal inputData As List(Of MenuItemDictionary), ByVal orientation As String) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("RegistryContext.NavigateReference")
    End Function

    Private Function NavigateReference(ByVal elements As List(Of ActivityDesigner), ByVal pickedPts As Object) As List(Of ActivityDesigner)
        Throw New NotSupportedException("RegistryContext.NavigateReference")
    End Function
End Module

Partial Module RegistryContext
    Private Function NavigateReference(ByVal points As List(Of ConfigStream)) As Long
        Throw New NotSupportedException("RegistryContext.NavigateReference")
    End Function
End Module

Partial Module RegistryContext
    Friend Function NavigateReference(ByVal layerName As String, ByVal settingName As Object, Optional ByVal flag As Boolean = False) As List(Of Object)
        Throw New NotSupportedException("RegistryContext.NavigateReference")
    End Function
End Module

Partial Module RegistryContext
    Private Function NavigateReference(ByVal layerName As String, ByVal collection As List(Of OutlineSettings), ByVal name As String) As List(Of OutlineSettings)
        Throw New NotSupportedException("RegistryContext.NavigateReference")
    End Function
End Module

Partial Module RegistryContext
    ' PartitionType's lookups of the blocks for one activity (by item, or by flag and item).
    Friend Function NavigateReference(ByVal blockName As String, ByVal settingName As Object, ByVal item As Object) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("RegistryContext.NavigateReference(blocks by item)")
    End Function

    Friend Function NavigateReference(ByVal blockName As String, ByVal settingName As Object, ByVal flag As Boolean, ByVal item As Object) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("RegistryContext.NavigateReference(blocks by flag and item)")
    End Function
End Module
