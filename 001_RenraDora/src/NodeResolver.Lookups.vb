' NodeResolver's lookups, whose bodies no file of the part holds (each throws NotSupportedException naming itself), and PcitureTable's XML template.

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
