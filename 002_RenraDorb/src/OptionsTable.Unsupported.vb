' OptionsTable's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Module OptionsTable
    Private Function NavigateReference(ByVal ptgroups As List(Of Teigha.DatabaseServices.ObjectId)) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("OptionsTable.NavigateReference")
    End Function
End Module
