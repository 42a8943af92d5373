' MethodLoader's member that WindowSet calls and no file of any part holds: it throws NotSupportedException naming itself.

Partial Module MethodLoader
    Friend Sub PickEntities(ByVal dialog As System.Windows.Forms.Form, ByVal ids As List(Of Teigha.DatabaseServices.ObjectId))
        Throw New NotSupportedException("MethodLoader.PickEntities")
    End Sub
End Module
