' ConfigList's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module ConfigList
    Friend Sub CloseToolbox(ByVal minPt As Double(), ByVal maxPt As Double(), ByVal px As Double, ByVal py As Double)
        Throw New NotSupportedException("ConfigList.CloseToolbox")
    End Sub
End Module

Partial Module ConfigList
    ' ClientOptions' block insertion with its sixteen arguments.
    Friend Function NavigateReference(ByVal name As String, ByVal x As Double, ByVal y As Double, ByVal scaleX As Double, ByVal scaleY As Double, ByVal zText As String, ByRef items As List(Of ConfigStream), ByVal label As String, ByVal typeName As String, ByVal firstValue As String, ByVal secondValue As String, ByVal copyFlag As Boolean, ByVal text1 As String, ByVal number As Integer, ByVal text2 As String, ByVal text3 As String) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("ConfigList.NavigateReference(block insertion)")
    End Function
End Module
