' FormContext's members that it calls and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module FormContext
    Public Sub CloseToolbox(ByVal items As List(Of OutlineSettings), ByVal info As LineInfo)
        Throw New NotSupportedException("FormContext.CloseToolbox")
    End Sub

    Public Sub NavigateReference(ByVal count As Integer, ByRef counter As Long, ByVal prefix As String, ByVal info As LineInfo)
        Throw New NotSupportedException("FormContext.NavigateReference")
    End Sub
End Module
