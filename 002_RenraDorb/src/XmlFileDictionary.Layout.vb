' The drawing-parameter dialog's layout: its constructor hands DetachBitmap to the Load event and then
' runs it, the place of InitializeComponent, which no file of any part holds (the .vb, .2 and .Designer
' files declare only its ~300 controls). It throws NotSupportedException naming itself.

Partial Public Class XmlFileDictionary
    Private Sub DetachBitmap()
        Throw New NotSupportedException("XmlFileDictionary.DetachBitmap")
    End Sub
End Class
