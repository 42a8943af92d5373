' OptionsResolver's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Module OptionsResolver
    Public Sub NavigateReference(ByVal settings As List(Of ConfigStream), ByVal id As Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("OptionsResolver.NavigateReference")
    End Sub
End Module
