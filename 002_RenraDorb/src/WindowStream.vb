' WindowStream's member frmContourParcelCut calls and no file of any part holds: it throws NotSupportedException naming itself.

Partial Friend Class WindowStream
    Friend Shared Function NavigateReference(ByVal form As System.Windows.Forms.Form) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("WindowStream.NavigateReference")
    End Function
End Class
