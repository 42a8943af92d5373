' Stand-in for the CAD host's application services (the real host API is not to be had).
Imports System.IO
#If ACAD Then
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Namespace Autodesk.AutoCAD.ApplicationServices
#Else
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput
Namespace HostMgd.ApplicationServices
#End If
    Public NotInheritable Class Application
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property DocumentManager As New DocumentCollection

        ''' <summary>Host start: opens the drawing (a text file, one entity a line) with the console the prompts use.</summary>
        Friend Shared Sub Open(drawing As String, input As TextReader, output As TextWriter)
            Dim db As New Database()
            If drawing IsNot Nothing Then db.Load(drawing)
            DocumentManager.MdiActiveDocument = New Document(db, drawing, New Editor(input, output))
        End Sub
    End Class

    Public Class DocumentCollection
        Public Property MdiActiveDocument As Document
    End Class

    Public Class Document
        Public ReadOnly Property Database As Database
        Public ReadOnly Property Name As String
        Public ReadOnly Property Editor As Editor
        Friend Sub New(db As Database, name As String, ed As Editor)
            Database = db
            Me.Name = name
            Editor = ed
        End Sub
    End Class
End Namespace
