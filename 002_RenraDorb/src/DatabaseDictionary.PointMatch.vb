' DatabaseDictionary's member that no file of any part holds, written from 004's ViewStack over ConfigStream points (type g, number j).

Partial Module DatabaseDictionary
    ''' <summary>True when a point's label digits equal locator and its type (field g) equals key (004's ViewStack).</summary>
    Public Function NavigateReference(ByVal points As List(Of ConfigStream), ByVal locator As Long, ByVal key As Object) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            On Error Resume Next
            For Each p As ConfigStream In points
                Dim matched As Boolean = False
                matched = (ToolboxEditor.NavigateCondition(p.j) = locator And p.g = key)
                If matched Then Return True
            Next
            Return False
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return False
        End If
    End Function
End Module
