' TreeNodeStream's members PdmsStyle's DomainService hands on to and no file of any part holds (TreeNodeStream.vb holds
' only the two angle functions): each throws NotSupportedException naming itself.

Partial Module TreeNodeStream
    Friend Function TextPosition(ByVal v1 As Double, ByVal v2 As Double, ByVal v3 As Double, ByVal v4 As Double, ByVal bgX As Double, ByVal bgY As Double) As Double
        Throw New NotSupportedException("TreeNodeStream.TextPosition")
    End Function

    Friend Function FontHeight(ByVal bgX As Double, ByVal bgY As Double, ByVal y1 As Double, ByVal textHeight As Double) As Double
        Throw New NotSupportedException("TreeNodeStream.FontHeight")
    End Function

    Friend Sub CreateHistory(ByRef rulingCollection() As OutlineSerializer, ByVal _ruling As OutlineSerializer)
        Throw New NotSupportedException("TreeNodeStream.CreateHistory")
    End Sub

    Friend Sub CreateHistory(ByRef frameCollection() As PluginList, ByVal count As Integer)
        Throw New NotSupportedException("TreeNodeStream.CreateHistory")
    End Sub

    Friend Sub CreateHistory(ByRef frameCollection() As PluginList)
        Throw New NotSupportedException("TreeNodeStream.CreateHistory")
    End Sub

    Friend Sub CreateHistory(ByRef table(,) As String, ByVal _ruling As OutlineSerializer, ByVal key As String, ByVal index As Integer, ByVal value As String)
        Throw New NotSupportedException("TreeNodeStream.CreateHistory")
    End Sub
End Module

