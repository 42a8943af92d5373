' Directory's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Module Directory
    Private Function adc() As String
        Throw New NotSupportedException("Directory.adc")
    End Function
End Module
