' ConfigList's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module ConfigList
    Friend Sub CloseToolbox(ByVal minPt As Double(), ByVal maxPt As Double(), ByVal px As Double, ByVal py As Double)
        Throw New NotSupportedException("ConfigList.CloseToolbox")
    End Sub
End Module
