' AssemblyTable's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Class AssemblyTable
    Public Function NavigateReference(ByVal text As String, ByVal width As Integer) As String
        Throw New NotSupportedException("AssemblyTable.NavigateReference")
    End Function

    Public Function NavigateReference(ByVal path As String) As String
        Throw New NotSupportedException("AssemblyTable.NavigateReference")
    End Function
End Class

Partial Class AssemblyTable
    ''' <summary>The global module makes one empty instance at load.</summary>
    Public Sub New()
    End Sub
End Class

Partial Class AssemblyTable
    ''' <summary>The jig's result, set by no file of any part.</summary>
    Public gg As Integer
End Class
