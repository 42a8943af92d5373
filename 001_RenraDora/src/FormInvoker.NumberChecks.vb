' FormInvoker's number checks, after ViewStack (ClassMyFunc) in part 004.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module FormInvoker

    ''' <summary>True when a point whose label is not a plain number (abh gives 0) carries digits equal to number.</summary>
    Public Function ReduceProject(ByVal points As List(Of AssemblyScope), ByVal number As Long) As Boolean
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim index As Integer
            Dim point As AssemblyScope
            On Error Resume Next
            If points.Count = 0 Then
                Return False
            Else
                For index = 0 To points.Count - 1
                    point = points.Item(index)
                    Dim matched As Boolean = False
                    matched = (abh(point.au) = 0 And ReduceProject(point.au) = number)
                    If matched Then
                        Return True
                    End If
                Next
            End If
            Return False
        Else
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            Return False
        End If
    End Function

    ''' <summary>True when a point's label digits equal number and its kind (aq) equals level.</summary>
    Public Function ReduceProject(ByVal points As List(Of AssemblyScope), ByVal number As Long, ByVal level As Integer) As Boolean
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim index As Integer
            Dim point As AssemblyScope
            On Error Resume Next
            If points.Count = 0 Then
                Return False
            Else
                For index = 0 To points.Count - 1
                    point = points.Item(index)
                    Dim matched As Boolean = False
                    matched = (ReduceProject(point.au) = number And point.aq = level)
                    If matched Then
                        Return True
                    End If
                Next
            End If
            Return False
        Else
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            Return False
        End If
    End Function

End Module
