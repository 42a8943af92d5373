' OutlineSettings' members whose body no file of the part holds (DatabaseDictionary calls them): each throws NotSupportedException naming itself.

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
