' AssemblySet's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module AssemblySet
    Public Sub Refresh()
        Throw New NotSupportedException("AssemblySet.Refresh")
    End Sub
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
