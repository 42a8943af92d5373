' ConfigList's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Module ConfigList
    Friend Sub CloseToolbox(ByVal minPt As Double(), ByVal maxPt As Double(), ByVal px As Double, ByVal py As Double)
        Throw New NotSupportedException("ConfigList.CloseToolbox")
    End Sub
End Module

Partial Module ConfigList
    ' ClientOptions' block insertion with its sixteen arguments.
    Friend Function NavigateReference(ByVal name As String, ByVal x As Double, ByVal y As Double, ByVal scaleX As Double, ByVal scaleY As Double, ByVal zText As String, ByRef items As List(Of ConfigStream), ByVal label As String, ByVal typeName As String, ByVal firstValue As String, ByVal secondValue As String, ByVal copyFlag As Boolean, ByVal text1 As String, ByVal number As Integer, ByVal text2 As String, ByVal text3 As String) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("ConfigList.NavigateReference(block insertion)")
    End Function
End Module

Partial Module ConfigList
    ' The sheet import's own helpers that turn layout ids into loaders, collect their names and create the
    ' blocks for one name or number; no file of any part holds them.
    Friend Function NavigateReference(ByVal layoutIds As List(Of Teigha.DatabaseServices.ObjectId)) As List(Of FormLoader)
        Throw New NotSupportedException("ConfigList.NavigateReference(layout ids)")
    End Function

    Friend Function CloseToolbox(ByVal layoutIds As List(Of Teigha.DatabaseServices.ObjectId)) As List(Of FormLoader)
        Throw New NotSupportedException("ConfigList.CloseToolbox(layout ids)")
    End Function

    Friend Function NavigateReference(ByVal blockName As String, ByVal loaders As List(Of FormLoader)) As List(Of Object)
        Throw New NotSupportedException("ConfigList.NavigateReference(numbers)")
    End Function

    Friend Function CloseToolbox(ByVal blockName As String, ByVal loaders As List(Of FormLoader)) As List(Of Object)
        Throw New NotSupportedException("ConfigList.CloseToolbox(names)")
    End Function

    Friend Function PublishBuilder(ByVal blockName As String, ByVal loaders As List(Of FormLoader)) As List(Of Object)
        Throw New NotSupportedException("ConfigList.PublishBuilder(names)")
    End Function

    Friend Function NavigateReference(ByVal blockName As String, ByVal loaders As List(Of FormLoader), ByVal number As Integer) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("ConfigList.NavigateReference(blocks by number)")
    End Function

    Friend Function EnableControl(ByVal blockName As String, ByVal loaders As List(Of FormLoader), ByVal name As String) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("ConfigList.EnableControl")
    End Function

    Friend Function PublishBuilder(ByVal blockName As String, ByVal loaders As List(Of FormLoader), ByVal name As String) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("ConfigList.PublishBuilder(blocks by name)")
    End Function
End Module
