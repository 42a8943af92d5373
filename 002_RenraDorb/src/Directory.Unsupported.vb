' Directory's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module Directory
    Private Function adc() As String
        Throw New NotSupportedException("Directory.adc")
    End Function
End Module
