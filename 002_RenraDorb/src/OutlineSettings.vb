' OutlineSettings' members that DatabaseDictionary calls and no file of any part holds: each throws NotSupportedException naming itself.

Partial Public Class OutlineSettings
    Public Function CloseToolbox() As OutlineSettings
        Throw New NotSupportedException("OutlineSettings.CloseToolbox")
    End Function

    Public Function aal() As OutlineSettings
        Throw New NotSupportedException("OutlineSettings.aal")
    End Function

    Public Sub aam()
        Throw New NotSupportedException("OutlineSettings.aam")
    End Sub
End Class
