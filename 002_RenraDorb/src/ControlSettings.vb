' ControlSettings's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Module ControlSettings
    Public Sub NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal found As List(Of Teigha.DatabaseServices.ObjectId), ByVal mode As Integer, ByVal flag As Boolean)
        Throw New NotSupportedException("ControlSettings.NavigateReference")
    End Sub
End Module
