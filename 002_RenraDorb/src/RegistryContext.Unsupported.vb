' RegistryContext's members whose body no file of the part holds: each throws NotSupportedException naming itself.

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
    Private Function NavigateReference(ByVal layerName As String, ByVal collection As List(Of OutlineSettings), ByVal name As String) As List(Of OutlineSettings)
        Throw New NotSupportedException("RegistryContext.NavigateReference")
    End Function
End Module

