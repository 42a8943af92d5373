' Stand-in for the CAD host's drawing database (the real host API is not to be had): entities in memory.
Imports System.IO
#If ACAD Then
Namespace Autodesk.AutoCAD.DatabaseServices
#Else
Namespace Teigha.DatabaseServices
#End If
    Public Class Database
        Friend ReadOnly Lines As New List(Of String)
        ''' <summary>Reads a drawing file: one entity a line.</summary>
        Friend Sub Load(path As String)
            Lines.AddRange(File.ReadAllLines(path).Where(Function(l) l.Trim() <> ""))
        End Sub
        ''' <summary>Prints the drawing's entities, one a line.</summary>
        Friend Sub Print(output As TextWriter)
            For Each l In Lines
                output.WriteLine(l)
            Next
        End Sub
    End Class
End Namespace
