' Members the files call that no file of any part declares under any name, and whose work the call sites do not tell: each throws NotSupportedException naming itself.

Partial Module WindowFactory
    Public Function DeleteParameter(ByVal paramName As String, ByVal first As Boolean, ByVal second As Boolean) As Object
        Throw New NotSupportedException("WindowFactory.DeleteParameter")
    End Function
End Module

Partial Module DatabaseStack
    Public Function Prepare() As Boolean
        Throw New NotSupportedException("DatabaseStack.Prepare")
    End Function
End Module

Partial Module DirectoryInvoker
    Public Function Refresh() As Boolean
        Throw New NotSupportedException("DirectoryInvoker.Refresh")
    End Function
End Module

Partial Module AssemblySet
    Public Sub Refresh()
        Throw New NotSupportedException("AssemblySet.Refresh")
    End Sub
End Module

Partial Public Class TemplateResolver
    Private Sub ResolveActivator(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("TemplateResolver.ResolveActivator")
    End Sub

    Private Sub PublishAspect(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("TemplateResolver.PublishAspect")
    End Sub

    Private Sub RebuildStream(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("TemplateResolver.RebuildStream")
    End Sub
End Class

Partial Friend Class RegistryQueue
    Friend Shared Function NavigateReference(ByVal first As Boolean, ByVal second As Boolean) As String
        Throw New NotSupportedException("RegistryQueue.NavigateReference")
    End Function

    Friend Shared Function NavigateReference(ByVal text As String) As String
        Throw New NotSupportedException("RegistryQueue.NavigateReference")
    End Function

    Friend Shared Function PublishBuilder(ByVal text As String) As String
        Throw New NotSupportedException("RegistryQueue.PublishBuilder")
    End Function
End Class

Partial Module Directory
    Private Function adc() As String
        Throw New NotSupportedException("Directory.adc")
    End Function
End Module

Partial Module OptionsTable
    Private Function NavigateReference(ByVal ptgroups As List(Of Teigha.DatabaseServices.ObjectId)) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("OptionsTable.NavigateReference")
    End Function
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

Partial Module DatabaseStack
    Public Function NavigateReference(ByVal id As Object, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of ConfigStream)
        Throw New NotSupportedException("DatabaseStack.NavigateReference")
    End Function
End Module

Partial Module ControlSettings
    Public Sub NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal found As List(Of Teigha.DatabaseServices.ObjectId), ByVal mode As Integer, ByVal flag As Boolean)
        Throw New NotSupportedException("ControlSettings.NavigateReference")
    End Sub
End Module

Partial Module ActionSite
    Public Function NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId)) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("ActionSite.NavigateReference")
    End Function
End Module

Partial Friend Class PluginInfo
    ''' <summary>The export's XML template, held by no file of the part.</summary>
    Friend Shared Function NavigateReference() As String
        Throw New NotSupportedException("PluginInfo.NavigateReference")
    End Function
End Class

Partial Public Class DeploymentLoader
    Public Sub NavigateReference(ByVal arr As List(Of Double), ByRef tarray() As ConfigStream, ByRef vRangles() As Double, ByVal dAngle As Double, ByVal ptCenter As ConfigStream, ByVal ptLeft As ConfigStream)
        Throw New NotSupportedException("DeploymentLoader.NavigateReference")
    End Sub
End Class

Partial Public Class ComponentCollection
    Public Function NavigateReference(ByVal arr As List(Of MenuItemDictionary), ByVal x As Double, ByVal y As Double, ByVal W As Double, ByVal h As Double) As MenuItemDictionary
        Throw New NotSupportedException("ComponentCollection.NavigateReference")
    End Function
End Class

Partial Friend Class PageManager
    Friend Shared Sub NavigateReference(ByVal db As Teigha.DatabaseServices.Database, ByVal spaceId As Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("PageManager.NavigateReference")
    End Sub
End Class

Partial Friend Class MenuItemStream
    Friend Shared Sub NavigateReference(ByVal reference As Teigha.DatabaseServices.BlockReference, ByVal block As Object)
        Throw New NotSupportedException("MenuItemStream.NavigateReference")
    End Sub
End Class

Partial Class AssemblyTable
    Public Function NavigateReference(ByVal text As String, ByVal width As Integer) As String
        Throw New NotSupportedException("AssemblyTable.NavigateReference")
    End Function

    Public Function NavigateReference(ByVal path As String) As String
        Throw New NotSupportedException("AssemblyTable.NavigateReference")
    End Function
End Class
