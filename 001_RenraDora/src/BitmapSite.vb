' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.

Partial Friend Class BitmapSite

    ''' <summary>The drag, as another version of AssistantManager calls it.</summary>
    Friend Function Run() As Autodesk.AutoCAD.EditorInput.PromptStatus
        Return UnregisterProject()
    End Function

    ''' <summary>The index the drag picked, as another version of AssistantManager reads it.</summary>
    Friend ReadOnly Property SelectedIndex As Integer
        Get
            Return j
        End Get
    End Property

End Class

Partial Friend Class BitmapSite
    ''' <summary>The drag, as the other build (its EditorAttribute) calls it.</summary>
    Friend Function HideDatabase() As Autodesk.AutoCAD.EditorInput.PromptStatus
        Return UnregisterProject()
    End Function
End Class
