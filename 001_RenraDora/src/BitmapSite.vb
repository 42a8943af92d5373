' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.

Partial Friend Class BitmapSite
    ''' <summary>The drag, as the other build (its EditorAttribute) calls it.</summary>
    Friend Function HideDatabase() As Autodesk.AutoCAD.EditorInput.PromptStatus
        Return Run()
    End Function
End Class
