' Form members that 004's modules call under other names: each is the form's own control or field that does that job (read from the callers and the form's layout and code).
Namespace DaldaTor
End Namespace
Namespace DaldaTor
    Partial Class XmlGalrivanParameter1
        Friend Function BatchBuildCommand() As Teigha.DatabaseServices.ObjectId
            Return GetDigitObjectId()
        End Function
        Friend Sub BatchBuildCommand(ByVal ID As Teigha.DatabaseServices.ObjectId)
            SetDigitObjectId(ID)
        End Sub
    End Class
End Namespace
