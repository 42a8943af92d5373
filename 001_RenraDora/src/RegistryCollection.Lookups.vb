' Members RegistryCollection's code names and its file does not declare. ViewSet is nested so that it can name the form's private ConditionConverter; the two lookups stop with NotSupportedException naming themselves.

Partial Public Class RegistryCollection

    ''' <summary>The other build's list constructor for the checked entries.</summary>
    Private NotInheritable Class ViewSet
        Friend Shared Function FreeView() As List(Of ConditionConverter)
            Return New List(Of ConditionConverter)()
        End Function
    End Class

    Private Function CloseReference(ByVal name As String, ByVal key As String) As List(Of ConditionConverter)
        Throw New NotSupportedException("RegistryCollection.CloseReference(name, key): its body is in no file of this part")
    End Function

    Private Function JoinPciture(ByVal name As String, ByVal key As String) As List(Of ConditionConverter)
        Throw New NotSupportedException("RegistryCollection.JoinPciture(name, key): its body is in no file of this part")
    End Function

End Class
