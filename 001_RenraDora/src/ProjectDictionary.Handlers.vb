' Members ProjectDictionary's code names and its file does not declare (Stub's QuoteDialog and EditCommand in this build): each stops with NotSupportedException naming itself.

Partial Public Class ProjectDictionary

    Private Sub FreeTemplate(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("ProjectDictionary.FreeTemplate: its body is in no file of this part")
    End Sub

    Private Sub UncheckStream(ByRef hasError As Boolean)
        Throw New NotSupportedException("ProjectDictionary.UncheckStream: its body is in no file of this part")
    End Sub

End Class
