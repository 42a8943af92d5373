' Config's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Friend Class Config
    Friend Shared Sub SearchServer(ByVal minPt As Object, ByVal maxPt As Object, ByVal px As Double, ByVal py As Double)
        Throw New NotSupportedException("Config.SearchServer")
    End Sub
End Class

Partial Friend Class Config
    ' PageTable's block insertion with its sixteen arguments (ClientOptions calls the same one as ConfigList's).
    Friend Shared Function NavigateCondition(ByVal name As String, ByVal x As Double, ByVal y As Double, ByVal scaleX As Double, ByVal scaleY As Double, ByVal height As String, ByRef items As List(Of AspectContext), ByVal code As String, ByVal layerName As String, ByVal xText As String, ByVal yText As String, ByVal withProps As Boolean, ByVal text1 As String, ByVal number As Integer, ByVal text2 As String, ByVal text3 As String) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("Config.NavigateCondition(block insertion)")
    End Function
End Class
