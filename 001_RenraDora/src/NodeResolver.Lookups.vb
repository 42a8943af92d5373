' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.

Partial Public Class NodeResolver

    Private Function ShowStream(ByVal name As String, ByVal setting As Object) As List(Of TemplateQueue)
        Throw New NotSupportedException("NodeResolver.ShowStream(name, setting): its body is in no file of this part")
    End Function

    Private Function CloneCondition(ByVal name As String, ByVal setting As Object) As List(Of TemplateQueue)
        Throw New NotSupportedException("NodeResolver.CloneCondition(name, setting): its body is in no file of this part")
    End Function

End Class

Partial Class PcitureTable
    ''' <summary>
    ''' The XML template the export starts from: the resource string XmlCreate, which the readable
    ''' twin (004 frmSaveXml) parses at the same step. The build holds no resource file, so the
    ''' read fails at run time.
    ''' </summary>
    Friend Shared Function ReduceProject() As Object
        Return ServerEventArgs.XmlCreate
    End Function
End Class
