' StreamInvoker's members under the names the files call them by.
Imports Teigha.DatabaseServices

Partial Friend Class StreamInvoker
    Friend Shared Function acu(ByRef number As Integer, ByRef flag As Boolean) As String
        Return ImageResolver.acu(number, flag)
    End Function

    Friend Shared Function acv(ByRef number As Integer, ByRef flag As Boolean) As String
        Return ImageResolver.act(number, flag)
    End Function
End Class
