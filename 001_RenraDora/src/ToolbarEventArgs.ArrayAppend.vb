' ToolbarEventArgs's array append, and overloads whose body no file of the part holds: each of those throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ToolbarEventArgs

    ''' <summary>
    ''' Appends b to the array a, growing it by one (ViewLoader's segment append in part 004).
    ''' Without a licence the registration window is shown and a becomes Nothing.
    ''' </summary>
    Public Sub ReduceProject(ByRef a As MenuSet(), ByVal b As MenuSet)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            On Error Resume Next
            If a.Length = 0 Then
                ReDim a(0)
            Else
                ReDim Preserve a(a.Length)
            End If
            a(a.Length - 1) = b
        Else
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            a = Nothing
        End If
    End Sub

    Public Sub ReduceProject(ByRef a As BuilderStack(), ByVal b As Integer)
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(BuilderStack(), Integer): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByRef a As BuilderStack())
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(BuilderStack()): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByRef a As String(,), ByVal b As MenuSet, ByVal c As String, ByVal d As Integer, ByVal e As String)
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(String(,), MenuSet, ...): its body is in no file of this part")
    End Sub

End Module
