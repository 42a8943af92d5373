' What ConditionContext (the second copy of the activation dialog) uses and no file of any part declares.
' DiskToken is its cipher: PartitionAttribute, its twin, uses StubAttribute at the same places (CloseToolbox to
' decrypt, NavigateReference to encrypt), so DiskToken hands on to it. ServerCollection is its login dialog,
' PartitionAttribute's ConfigHelper: declared in no part, it cannot be built and throws NotSupportedException.

Friend Class DiskToken
    Private ReadOnly cipher As StubAttribute

    Public Sub New(ByVal passPhrase As String, Optional ByVal useHashing As Boolean = False)
        cipher = New StubAttribute(passPhrase, useHashing)
    End Sub

    Friend Function NavigateCondition(ByVal text As String) As String
        Return cipher.NavigateReference(text)
    End Function

    Friend Function SearchServer(ByVal text As String) As String
        Return cipher.CloseToolbox(text)
    End Function
End Class

Partial Friend Class ServerCollection
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Throw New NotSupportedException("ServerCollection")
    End Sub

    Friend Function ShowPath() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("ServerCollection.ShowPath")
    End Function

    Friend Function RebuildLine() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("ServerCollection.RebuildLine")
    End Function

    Friend Function RemoveProject() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("ServerCollection.RemoveProject")
    End Function
End Class
