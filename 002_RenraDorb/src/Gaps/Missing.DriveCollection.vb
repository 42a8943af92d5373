' DriveCollection's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Friend Class DriveCollection
    Friend Shared Sub NavigateCondition(ByVal right As Double, ByVal left As Double, ByVal top As Double, ByVal bottom As Double)
        Throw New NotSupportedException("DriveCollection.NavigateCondition")
    End Sub
End Class
