' Config's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Friend Class Config
    Friend Shared Sub SearchServer(ByVal minPt As Object, ByVal maxPt As Object, ByVal px As Double, ByVal py As Double)
        Throw New NotSupportedException("Config.SearchServer")
    End Sub
End Class
