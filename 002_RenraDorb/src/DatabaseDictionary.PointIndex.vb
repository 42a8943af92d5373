' DatabaseDictionary (ToolboxEditor's routines over ConfigStream points: x pathPosition, y uriCache, number j): the point index and the number check this copy lacks, written from 004's ViewStack (FindPointIndex, and the number check PublishBuilder's twin and RegistryContext rest on).

Partial Module DatabaseDictionary
    ''' <summary>The first index whose x and y each lie within 0.001 of the point; -1 for none.</summary>
    Private Function aax(ByVal points As List(Of ConfigStream), ByVal point As ConfigStream) As Long
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            For z As Integer = 0 To points.Count - 1
                If Math.Abs(point.pathPosition - points(z).pathPosition) < 0.001 And Math.Abs(point.uriCache - points(z).uriCache) < 0.001 Then Return z
            Next
            Return -1
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return -1
        End If
    End Function

    ''' <summary>True when a point whose label is not a plain number carries digits equal to locator.</summary>
    Public Function NavigateReference(ByVal points As List(Of ConfigStream), ByVal locator As Long) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            For Each p As ConfigStream In points
                If ToolboxEditor.aaz(p.j) = 0 And ToolboxEditor.NavigateCondition(p.j) = locator Then Return True
            Next
            Return False
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return False
        End If
    End Function
End Module
